' Turns a stored invoice into a credit order: it reads the invoice header and lines from the order
' history tables and writes a new order that keeps the customer data but negates the amounts.
' MaakWerkorder is the only public method besides the constructor. Inside one transaction it draws
' a new order number, calls CreateOrderHeader, writes one text line naming the invoice, then calls
' CreateOrderRegel for each invoice line, which copies that line's sub-rows through
' CreateOrderSubRegels. All reads and writes go through the IDbSession given to the constructor.
' GetMappedId and _idMap give each copied GUID a fresh value while keeping the links between lines
' and sub-rows, so the map must persist for the whole of one MaakWerkorder call.
Imports Prinevia.Common
Imports Prinevia.Common.Data
Imports Prinevia.EasyWork.Business
Imports Prinevia.EasyWork.Core.Enums

Public Class EwCrediteren

    ''' <summary>
    ''' Every query, insert and transaction in this class runs on this session, so the class works
    ''' only as long as the caller keeps the session open.
    ''' </summary>
    Dim _dbSession As IDbSession
    ''' <summary>
    ''' Maps each invoice GUID to the new GUID that replaces it in the credit order, so one old ID
    ''' always yields the same new ID within one order.
    ''' </summary>
    Dim _idMap As New Dictionary(Of Guid, Guid)

    Sub New(dbSession As IDbSession)
        Me._dbSession = dbSession
    End Sub

    Public Function MaakWerkorder(filiaalnr As Integer, factuurnr As Integer) As EwOrderId
        Dim tx As IDbTransaction = Nothing
        ' An Integer set to Nothing holds 0, but the Return below is reached only on success, so a
        ' caller never receives order number 0 from a failed call.
        Dim ordernr As Integer = Nothing
        ' Clearing here stops GUIDs mapped for an earlier invoice on this instance from being
        ' reused in this order.
        _idMap.Clear()
        Try

            ' The transaction starts before any read or write, so a failure at any later step,
            ' including drawing the order number, reaches the Rollback in the handler.
            tx = _dbSession.BeginTransaction

            ' Selects the header by branch and invoice number together; the same pair filters the
            ' lines on the next statement, so header and lines always belong to one invoice.
            Dim factuurHeaderRow = _dbSession.GetFirstDataRow("SELECT * FROM OrderHistHeader WHERE ohh_Filiaalnr = @p0 AND ohh_Faktuurnr = @p1", filiaalnr, factuurnr)
            ' The query has no ORDER BY, so the lines are renumbered below in whatever order the
            ' database returns them.
            Dim factuurDetailTable = _dbSession.GetDataTable("SELECT * FROM [OrderHistDetail] WHERE [ohd_Filiaalnr] = @p0 AND [ohd_Faktuurnr] = @p1", filiaalnr, factuurnr)

            ' The new order number is taken from the branch's "Ordernr" counter and then used as
            ' the key for the header, the text line and every copied line and sub-row.
            ordernr = EwVolgnummer.GetVolgnummer(_dbSession, filiaalnr, "Ordernr")

            ' Wraps the untyped DataRow so that CreateOrderHeader can read the invoice columns
            ' through typed properties.
            Dim factuurHeader As New DboOrderHistHeaderRow(factuurHeaderRow)

            ' The header is inserted before any line, so the lines are written only after their
            ' order exists.
            CreateOrderHeader(filiaalnr, ordernr, Now, factuurHeader)

            Dim regelnr As Integer = 1

            ' The text line always takes line number 1 and records which invoice this credit order
            ' reverses.
            CreateTekstRegel(filiaalnr, ordernr, regelnr, "Creditnota voor factuurnummer: " & factuurnr.ToString)

            regelnr += 1

            ' An invoice with no lines still produces a header and the text line.
            For Each factuurDetailRow As DataRow In factuurDetailTable.Rows
                Dim factuurDetail As New DboOrderHistDetailRow(factuurDetailRow)
                CreateOrderRegel(filiaalnr, ordernr, regelnr, factuurDetail)
                regelnr += 1
            Next

            ' The commit comes only after the header, the text line, every line and every sub-row
            ' have been written, so a partial credit order is never committed.
            tx.Commit()

        Catch ex As Exception
            ' tx is still Nothing when BeginTransaction itself threw, and then there is nothing to
            ' roll back.
            If tx IsNot Nothing Then
                tx.Rollback()
            End If

            ' The original exception is kept as the inner exception, so callers catch one
            ' exception type but the cause stays visible.
            Throw New EwCrediterenException("Fout bij het maken van werkorder", ex)
        End Try

        Return New EwOrderId With {.Filiaalnr = filiaalnr, .Ordernr = ordernr}

    End Function

    ''' <summary>
    ''' Returns a new GUID for each distinct non-empty input and the same new GUID on repeat calls.
    ''' Example: if line A has UniqueID X and line B has LinkID X, both get the same new Y, so B
    ''' still points at A in the credit order. Guid.Empty stays Guid.Empty, so "no link" is never
    ''' turned into a link.
    ''' </summary>
    Private Function GetMappedId(id As Guid) As Guid
        ' _idMap is emptied at the start of each MaakWerkorder call, so every credit order
        ' gets its own new IDs.

        If id = Guid.Empty Then Return Guid.Empty

        ' This lookup keeps the result consistent wherever the same old ID appears again, whether
        ' as a line UniqueID, a LinkID or a sub-row's OrderDetailID.
        If _idMap.ContainsKey(id) Then Return _idMap(id)

        Dim uid = Guid.NewGuid

        _idMap.Add(id, uid)

        Return uid
    End Function

    ''' <summary>
    ''' Inserts a free-text line of kind "T" carrying only a description, with no article, prices or
    ''' quantities.
    ''' </summary>
    Private Sub CreateTekstRegel(filiaalnr As Integer, ordernr As Integer, regelnr As Integer, omschrijving As String)

        Dim cmd = DataCommand.Create("
      INSERT INTO [dbo].[OrderDetail] (
	      [od_Filiaalnr],
	      [od_Ordernr],
	      [od_Regelnr],
	      [od_InternRegelnr],
	      [od_Omschrijving],
	      [od_Regelsoort],
	      [od_LinkID],
	      [od_UniqueID]
      ) VALUES (
	      @od_Filiaalnr,
	      @od_Ordernr,
	      @od_Regelnr,
	      @od_InternRegelnr,
	      @od_Omschrijving,
	      @od_Regelsoort,
	      @od_LinkID,
	      @od_UniqueID
      )")

        cmd.AddParameter("@od_Filiaalnr", filiaalnr)
        cmd.AddParameter("@od_Ordernr", ordernr)
        cmd.AddParameter("@od_Regelnr", regelnr)
        cmd.AddParameter("@od_InternRegelnr", 0)
        cmd.AddParameter("@od_Omschrijving", omschrijving)
        cmd.AddParameter("@od_Regelsoort", "T")
        ' This line does not exist on the invoice, so it gets a fresh ID directly instead of going
        ' through GetMappedId, and its empty LinkID ties it to no other line.
        cmd.AddParameter("@od_UniqueID", Guid.NewGuid)
        cmd.AddParameter("@od_LinkID", Guid.Empty)

        _dbSession.ExecuteNonQuery(cmd)
    End Sub


    ''' <summary>
    ''' Builds the credit order header mostly by copying the invoice header, with the total negated
    ''' and the status set to a plain order.
    ''' </summary>
    Private Sub CreateOrderHeader(filiaalnr As Integer, ordernr As Integer, orderdatum As Date, factuurHeaderRow As DboOrderHistHeaderRow)
        Dim cmd = DataCommand.Create("
      INSERT INTO [dbo].[OrderHeader] (
	      [oh_Filiaalnr],
	      [oh_Ordernr],
	      [oh_Klantnr],
	      [oh_Klantsoort],
	      [oh_KlantsoortOmschrijving],
	      [oh_Naam],
	      [oh_ContactPers],
	      [oh_Adres],
	      [oh_Nr],
	      [oh_Postcode],
	      [oh_Plaats],
	      [oh_Land],
	      [oh_CorrType],
	      [oh_CorrKlantnr],
	      [oh_CorrNaam],
	      [oh_CorrTelefoonnr],
	      [oh_CorrEmail],
	      [oh_CorrAdres],
	      [oh_CorrNr],
	      [oh_CorrPostcode],
	      [oh_CorrPlaats],
	      [oh_CorrLand],
	      [oh_Telefoonnr],
	      [oh_AflDatumTijd],
	      [oh_AfhalenBezorgen],
	      [oh_ReferentieKlant],
	      [oh_Krediettermijn],
	      [oh_Orderdatum],
	      [oh_LaatsteMutatiedatum],
	      [oh_TotaalbedragExclBtw],
	      [oh_Status],
	      [oh_Soort],
	      [oh_Verkopernr],
	      [oh_Verkopernaam],
	      [oh_BTWBerekenen],
	      [oh_FaktInSerie],
	      [oh_ISOCode],
	      [oh_Koers],
	      [oh_InternRegelnr],
	      [oh_HFSPasnr],
	      [oh_RouteID],
	      [oh_RouteCode],
	      [oh_RouteNaam],
	      [oh_RouteTijd],
	      [oh_Markering],
	      [oh_OrderkostenBerekenen],
	      [oh_Kenteken],
	      [oh_KentekenGuid],
	      [oh_Automerk],
	      [oh_Autotype],
	      [oh_Chasisnr],
	      [oh_Kilometerstand],
	      [oh_GeplandeTijd],
	      [oh_BestedeTijd],
	      [oh_Notities],
	      [oh_EMail],
	      [oh_ROBNummer],
	      [oh_Passant],
	      [oh_AlvitecID],
	      [oh_AutoverkoopHeaderGuid],
	      [oh_PlanningID],
	      [TmsUpdate],
	      [TmsCreate],
	      [Uid]
      ) VALUES (
	      @oh_Filiaalnr,
	      @oh_Ordernr,
	      @oh_Klantnr,
	      @oh_Klantsoort,
	      @oh_KlantsoortOmschrijving,
	      @oh_Naam,
	      @oh_ContactPers,
	      @oh_Adres,
	      @oh_Nr,
	      @oh_Postcode,
	      @oh_Plaats,
	      @oh_Land,
	      @oh_CorrType,
	      @oh_CorrKlantnr,
	      @oh_CorrNaam,
	      @oh_CorrTelefoonnr,
	      @oh_CorrEmail,
	      @oh_CorrAdres,
	      @oh_CorrNr,
	      @oh_CorrPostcode,
	      @oh_CorrPlaats,
	      @oh_CorrLand,
	      @oh_Telefoonnr,
	      @oh_AflDatumTijd,
	      @oh_AfhalenBezorgen,
	      @oh_ReferentieKlant,
	      @oh_Krediettermijn,
	      @oh_Orderdatum,
	      @oh_LaatsteMutatiedatum,
	      @oh_TotaalbedragExclBtw,
	      @oh_Status,
	      @oh_Soort,
	      @oh_Verkopernr,
	      @oh_Verkopernaam,
	      @oh_BTWBerekenen,
	      @oh_FaktInSerie,
	      @oh_ISOCode,
	      @oh_Koers,
	      @oh_InternRegelnr,
	      @oh_HFSPasnr,
	      @oh_RouteID,
	      @oh_RouteCode,
	      @oh_RouteNaam,
	      @oh_RouteTijd,
	      @oh_Markering,
	      @oh_OrderkostenBerekenen,
	      @oh_Kenteken,
	      @oh_KentekenGuid,
	      @oh_Automerk,
	      @oh_Autotype,
	      @oh_Chasisnr,
	      @oh_Kilometerstand,
	      @oh_GeplandeTijd,
	      @oh_BestedeTijd,
	      @oh_Notities,
	      @oh_EMail,
	      @oh_ROBNummer,
	      @oh_Passant,
	      @oh_AlvitecID,
	      @oh_AutoverkoopHeaderGuid,
	      @oh_PlanningID,
	      @TmsUpdate,
	      @TmsCreate,
	      @Uid
      )")

        cmd.AddParameter("oh_Filiaalnr", filiaalnr)
        cmd.AddParameter("oh_Ordernr", ordernr)
        cmd.AddParameter("oh_Klantnr", factuurHeaderRow.ohh_Klantnr)
        cmd.AddParameter("oh_Klantsoort", factuurHeaderRow.ohh_Klantsoort)
        cmd.AddParameter("oh_KlantsoortOmschrijving", factuurHeaderRow.ohh_KlantsoortOmschrijving)
        cmd.AddParameter("oh_Naam", factuurHeaderRow.ohh_Naam)
        cmd.AddParameter("oh_ContactPers", factuurHeaderRow.ohh_ContactPers)
        cmd.AddParameter("oh_Adres", factuurHeaderRow.ohh_Adres)
        cmd.AddParameter("oh_Nr", factuurHeaderRow.ohh_Nr)
        cmd.AddParameter("oh_Postcode", factuurHeaderRow.ohh_Postcode)
        cmd.AddParameter("oh_Plaats", factuurHeaderRow.ohh_Plaats)
        cmd.AddParameter("oh_Land", factuurHeaderRow.ohh_Land)
        ' The correspondence type is always set to 255 here rather than taken from the invoice,
        ' while the other correspondence fields below are copied.
        cmd.AddParameter("oh_CorrType", 255)
        cmd.AddParameter("oh_CorrKlantnr", factuurHeaderRow.ohh_CorrKlantnr)
        cmd.AddParameter("oh_CorrNaam", factuurHeaderRow.ohh_CorrNaam)
        cmd.AddParameter("oh_CorrTelefoonnr", factuurHeaderRow.ohh_CorrTelefoonnr)
        cmd.AddParameter("oh_CorrEmail", factuurHeaderRow.ohh_CorrEMail)
        cmd.AddParameter("oh_CorrAdres", factuurHeaderRow.ohh_CorrAdres)
        cmd.AddParameter("oh_CorrNr", factuurHeaderRow.ohh_CorrNr)
        cmd.AddParameter("oh_CorrPostcode", factuurHeaderRow.ohh_CorrPostcode)
        cmd.AddParameter("oh_CorrPlaats", factuurHeaderRow.ohh_CorrPlaats)
        cmd.AddParameter("oh_CorrLand", factuurHeaderRow.ohh_CorrLand)
        cmd.AddParameter("oh_Telefoonnr", factuurHeaderRow.ohh_Telefoonnr)
        cmd.AddParameter("oh_AflDatumTijd", factuurHeaderRow.ohh_AflDatumTijd)
        cmd.AddParameter("oh_AfhalenBezorgen", factuurHeaderRow.ohh_AfhalenBezorgen)
        cmd.AddParameter("oh_ReferentieKlant", factuurHeaderRow.ohh_ReferentieKlant)
        cmd.AddParameter("oh_Krediettermijn", factuurHeaderRow.ohh_Krediettermijn)
        ' Only the date part of orderdatum is stored for the order date, the last-change date and
        ' the route time, while TmsUpdate and TmsCreate below keep the full current time.
        cmd.AddParameter("oh_Orderdatum", orderdatum.Date)
        cmd.AddParameter("oh_LaatsteMutatiedatum", orderdatum.Date)
        ' Negating the invoice total makes the header a credit amount. Example: an invoice of
        ' 150.00 excluding VAT gives -150.00.
        cmd.AddParameter("oh_TotaalbedragExclBtw", Decimal.Negate(factuurHeaderRow.ohh_TotaalbedragExclBtw))
        cmd.AddParameter("oh_Status", AtlOrderStatus.Order)
        cmd.AddParameter("oh_Soort", factuurHeaderRow.ohh_Soort)
        ' Salesperson, route, HFS card, ROB, Alvitec and order-cost settings are reset rather
        ' than copied from the invoice.
        cmd.AddParameter("oh_Verkopernr", 0)
        cmd.AddParameter("oh_Verkopernaam", "")
        cmd.AddParameter("oh_BTWBerekenen", factuurHeaderRow.ohh_BTWBerekenen)
        cmd.AddParameter("oh_FaktInSerie", factuurHeaderRow.ohh_FaktInSerie)
        cmd.AddParameter("oh_ISOCode", factuurHeaderRow.ohh_ISOCode)
        cmd.AddParameter("oh_Koers", factuurHeaderRow.ohh_Koers)
        cmd.AddParameter("oh_InternRegelnr", 0)
        cmd.AddParameter("oh_HFSPasnr", 0)
        cmd.AddParameter("oh_RouteID", 0)
        cmd.AddParameter("oh_RouteCode", "")
        cmd.AddParameter("oh_RouteNaam", "")
        cmd.AddParameter("oh_RouteTijd", orderdatum.Date)
        cmd.AddParameter("oh_Markering", factuurHeaderRow.ohh_Markering)
        cmd.AddParameter("oh_OrderkostenBerekenen", False)
        cmd.AddParameter("oh_Kenteken", factuurHeaderRow.ohh_Kenteken)
        cmd.AddParameter("oh_KentekenGuid", factuurHeaderRow.ohh_KentekenGuid)
        cmd.AddParameter("oh_Automerk", factuurHeaderRow.ohh_Automerk)
        cmd.AddParameter("oh_Autotype", factuurHeaderRow.ohh_Autotype)
        cmd.AddParameter("oh_Chasisnr", factuurHeaderRow.ohh_Chasisnr)
        cmd.AddParameter("oh_Kilometerstand", factuurHeaderRow.ohh_Kilometerstand)
        cmd.AddParameter("oh_GeplandeTijd", factuurHeaderRow.ohh_GeplandeTijd)
        cmd.AddParameter("oh_BestedeTijd", factuurHeaderRow.ohh_BestedeTijd)
        cmd.AddParameter("oh_Notities", factuurHeaderRow.ohh_Notities)
        cmd.AddParameter("oh_EMail", factuurHeaderRow.ohh_EMail)
        cmd.AddParameter("oh_ROBNummer", 0)
        cmd.AddParameter("oh_Passant", factuurHeaderRow.ohh_Passant)
        cmd.AddParameter("oh_AlvitecID", 0)
        ' The order is not linked to a car sale or a planning entry, so these columns get NULL
        ' instead of copied values.
        cmd.AddParameter("oh_AutoverkoopHeaderGuid", DBNull.Value)
        cmd.AddParameter("oh_PlanningID", DBNull.Value)
        cmd.AddParameter("TmsUpdate", System.DateTime.Now)
        cmd.AddParameter("TmsCreate", System.DateTime.Now)
        cmd.AddParameter("Uid", 0)


        _dbSession.ExecuteNonQuery(cmd)

    End Sub

    ''' <summary>
    ''' Copies one invoice line as a credit line: prices and discounts stay as on the invoice, while
    ''' quantities and line totals are negated. Example: 2 units at a net price of 10.00 with total
    ''' 20.00 become Aantal -2, Nettoprijs 10.00 and RegelTotaal -20.00.
    ''' </summary>
    Private Sub CreateOrderRegel(filiaalnr As Integer, ordernr As Integer, regelnr As Integer, factuurRegelRow As DboOrderHistDetailRow)
        Dim cmd = DataCommand.Create("
      INSERT INTO [dbo].[OrderDetail] (
	      [od_Filiaalnr],
	      [od_Ordernr],
	      [od_Regelnr],
	      [od_InternRegelnr],
	      [od_InternArtikelnr],
	      [od_Artikelnr],
	      [od_Omschrijving],
	      [od_BrutoprijsArtikelStam],
	      [od_BrutoprijsOorspronkelijk],
	      [od_Brutoprijs],
	      [od_KortingspercOorspronkelijk],
	      [od_Kortingsperc],
	      [od_KortingsCode],
	      [od_NettoprijsOorspronkelijk],
	      [od_Nettoprijs],
	      [od_AantalOorspronkelijk],
	      [od_Aantal],
	      [od_AantalTeLeveren],
	      [od_AantalBO],
	      [od_PrijsEenheid],
	      [od_VerpakkingsEenheid],
	      [od_Verkoopeenheid],
	      [od_Btwcode],
	      [od_Regelsoort],
	      [od_RegelTotaal],
	      [od_RegelTotaalInclBTW],
	      [od_ArtikelGroep],
	      [od_Kourantheidskode],
	      [od_Kode_Voorraad],
	      [od_PartsnetOpgehaald],
	      [od_PrijsAangepastDoorGebruiker],
	      [od_RegelStatus],
	      [od_AantalBesteld],
	      [TmsCreate],
	      [od_LinkID],
	      [od_UniqueID],
	      [od_Printen],
	      [od_VerwerkingsID],
	      [od_VerwerkingKostenKent],
	      [od_AutoverkoopDetailGuid],
	      [od_BovagKode],
        [od_KostprijsArbeid]
      ) VALUES (
	      @od_Filiaalnr,
	      @od_Ordernr,
	      @od_Regelnr,
	      @od_InternRegelnr,
	      @od_InternArtikelnr,
	      @od_Artikelnr,
	      @od_Omschrijving,
	      @od_BrutoprijsArtikelStam,
	      @od_BrutoprijsOorspronkelijk,
	      @od_Brutoprijs,
	      @od_KortingspercOorspronkelijk,
	      @od_Kortingsperc,
	      @od_KortingsCode,
	      @od_NettoprijsOorspronkelijk,
	      @od_Nettoprijs,
	      @od_AantalOorspronkelijk,
	      @od_Aantal,
	      @od_AantalTeLeveren,
	      @od_AantalBO,
	      @od_PrijsEenheid,
	      @od_VerpakkingsEenheid,
	      @od_Verkoopeenheid,
	      @od_Btwcode,
	      @od_Regelsoort,
	      @od_RegelTotaal,
	      @od_RegelTotaalInclBTW,
	      @od_ArtikelGroep,
	      @od_Kourantheidskode,
	      @od_Kode_Voorraad,
	      @od_PartsnetOpgehaald,
	      @od_PrijsAangepastDoorGebruiker,
	      @od_RegelStatus,
	      @od_AantalBesteld,
	      @TmsCreate,
	      @od_LinkID,
	      @od_UniqueID,
	      @od_Printen,
	      @od_VerwerkingsID,
	      @od_VerwerkingKostenKent,
	      @od_AutoverkoopDetailGuid,
	      @od_BovagKode,
        @od_KostprijsArbeid
      )")


        cmd.AddParameter("@od_Filiaalnr", filiaalnr)
        cmd.AddParameter("@od_Ordernr", ordernr)
        cmd.AddParameter("@od_Regelnr", regelnr)
        ' Internal line number, back-order quantity and ordered quantity start at 0 and the status
        ' at Standaard, so the invoice's processing state is not carried over.
        cmd.AddParameter("@od_InternRegelnr", 0)
        cmd.AddParameter("@od_InternArtikelnr", factuurRegelRow.ohd_InternArtikelnr)
        cmd.AddParameter("@od_Artikelnr", factuurRegelRow.ohd_Artikelnr)
        cmd.AddParameter("@od_Omschrijving", factuurRegelRow.ohd_Omschrijving)
        cmd.AddParameter("@od_BrutoprijsArtikelStam", factuurRegelRow.ohd_BrutoprijsArtikelStam)
        cmd.AddParameter("@od_BrutoprijsOorspronkelijk", factuurRegelRow.ohd_Brutoprijsoorspronkelijk)
        cmd.AddParameter("@od_Brutoprijs", factuurRegelRow.ohd_Brutoprijs)
        cmd.AddParameter("@od_KortingspercOorspronkelijk", factuurRegelRow.ohd_KortingspercOorspronkelijk)
        cmd.AddParameter("@od_Kortingsperc", factuurRegelRow.ohd_Kortingsperc)
        cmd.AddParameter("@od_KortingsCode", factuurRegelRow.ohd_KortingsCode)
        cmd.AddParameter("@od_NettoprijsOorspronkelijk", factuurRegelRow.ohd_NettoprijsOorspronkelijk)
        cmd.AddParameter("@od_Nettoprijs", factuurRegelRow.ohd_Nettoprijs)
        cmd.AddParameter("@od_AantalOorspronkelijk", Decimal.Negate(factuurRegelRow.ohd_AantalOorspronkelijk))
        cmd.AddParameter("@od_Aantal", Decimal.Negate(factuurRegelRow.ohd_Aantal))
        cmd.AddParameter("@od_AantalTeLeveren", Decimal.Negate(factuurRegelRow.ohd_AantalTeLeveren))
        cmd.AddParameter("@od_AantalBO", 0)
        cmd.AddParameter("@od_PrijsEenheid", factuurRegelRow.ohd_PrijsEenheid)
        cmd.AddParameter("@od_VerpakkingsEenheid", factuurRegelRow.ohd_VerpakkingsEenheid)
        cmd.AddParameter("@od_Verkoopeenheid", factuurRegelRow.ohd_Verkoopeenheid)
        cmd.AddParameter("@od_Btwcode", factuurRegelRow.ohd_Btwcode)
        cmd.AddParameter("@od_Regelsoort", factuurRegelRow.ohd_Regelsoort)
        cmd.AddParameter("@od_RegelTotaal", Decimal.Negate(factuurRegelRow.ohd_RegelTotaal))
        cmd.AddParameter("@od_RegelTotaalInclBTW", Decimal.Negate(factuurRegelRow.ohd_RegelTotaalInclBTW))
        cmd.AddParameter("@od_ArtikelGroep", factuurRegelRow.ohd_ArtikelGroep)
        cmd.AddParameter("@od_Kourantheidskode", factuurRegelRow.ohd_Kourantheidskode)
        cmd.AddParameter("@od_Kode_Voorraad", factuurRegelRow.ohd_Kode_Voorraad)
        cmd.AddParameter("@od_PartsnetOpgehaald", factuurRegelRow.ohd_PartsnetOpgehaald)
        cmd.AddParameter("@od_PrijsAangepastDoorGebruiker", factuurRegelRow.ohd_PrijsAangepastDoorGebruiker)
        cmd.AddParameter("@od_RegelStatus", AtlOrderRegelStatus.Standaard)
        cmd.AddParameter("@od_AantalBesteld", 0)
        cmd.AddParameter("@TmsCreate", DateTime.Now)
        ' Mapping UniqueID here records the new ID that CreateOrderSubRegels later finds again
        ' through the sub-rows' OrderDetailID, and the mapped LinkID on the next line keeps links
        ' between lines.
        cmd.AddParameter("@od_UniqueID", GetMappedId(factuurRegelRow.ohd_UniqueID))
        cmd.AddParameter("@od_LinkID", GetMappedId(factuurRegelRow.ohd_LinkID))
        cmd.AddParameter("@od_Printen", factuurRegelRow.ohd_Printen)
        cmd.AddParameter("@od_VerwerkingsID", factuurRegelRow.ohd_VerwerkingsID)
        cmd.AddParameter("@od_VerwerkingKostenKent", factuurRegelRow.ohd_VerwerkingKostenKent)
        cmd.AddParameter("@od_AutoverkoopDetailGuid", DBNull.Value)
        cmd.AddParameter("@od_BovagKode", factuurRegelRow.ohd_BovagKode)
        cmd.AddParameter("@od_KostprijsArbeid", factuurRegelRow.ohd_KostprijsArbeid)

        _dbSession.ExecuteNonQuery(cmd)

        ' The original, unmapped UniqueID is passed because the sub-rows are looked up in the
        ' history table, where they still reference the invoice line's old ID.
        CreateOrderSubRegels(filiaalnr, ordernr, factuurRegelRow.ohd_UniqueID)

    End Sub

    ''' <summary>
    ''' Copies every history sub-row of one invoice line into the order, rewriting its IDs through
    ''' GetMappedId and its branch and order number to those of the new order.
    ''' </summary>
    Private Sub CreateOrderSubRegels(filiaalnr As Integer, ordernr As Integer, uniqueId As Guid)
        Dim selectSubRegelSql =
"SELECT * FROM OrderHistDetailSub WHERE (ohds_OrderDetailID = @p0)"

        Dim insertSubRegelSql =
"
      INSERT INTO [dbo].[OrderDetailSub]
                 ([ods_ID]
                 ,[ods_OrderDetailID]
                 ,[ods_Filiaalnr]
                 ,[ods_Ordernr]
                 ,[ods_Regelnr]
                 ,[ods_InternRegelnr]
                 ,[ods_InternArtikelnr]
                 ,[ods_Artikelnr]
                 ,[ods_Omschrijving]
                 ,[ods_BrutoprijsArtikelStam]
                 ,[ods_BrutoprijsOorspronkelijk]
                 ,[ods_Brutoprijs]
                 ,[ods_KortingspercOorspronkelijk]
                 ,[ods_Kortingsperc]
                 ,[ods_KortingsCode]
                 ,[ods_NettoprijsOorspronkelijk]
                 ,[ods_Nettoprijs]
                 ,[ods_AantalOorspronkelijk]
                 ,[ods_Aantal]
                 ,[ods_AantalTeLeveren]
                 ,[ods_AantalBO]
                 ,[ods_PrijsEenheid]
                 ,[ods_VerpakkingsEenheid]
                 ,[ods_Verkoopeenheid]
                 ,[ods_Btwcode]
                 ,[ods_Regelsoort]
                 ,[ods_RegelTotaal]
                 ,[ods_ArtikelGroep]
                 ,[ods_Kourantheidskode]
                 ,[ods_Kode_Voorraad]
                 ,[ods_PartsnetOpgehaald]
                 ,[ods_PrijsAangepastDoorGebruiker]
                 ,[ods_RegelStatus]
                 ,[ods_AantalBesteld]
                 ,[TmsCreate]
                 ,[ods_LinkID]
                 ,[ods_Printen]
                 ,[ods_VerwerkingsID]
                 ,[ods_VerwerkingKostenKent]
                 ,[ods_BovagKode]
                 ,[ods_KostprijsArbeid])
           VALUES (
                 @ods_ID
                 ,@ods_OrderDetailID
                 ,@ods_Filiaalnr
                 ,@ods_Ordernr
                 ,@ods_Regelnr
                 ,@ods_InternRegelnr
                 ,@ods_InternArtikelnr
                 ,@ods_Artikelnr
                 ,@ods_Omschrijving
                 ,@ods_BrutoprijsArtikelStam
                 ,@ods_BrutoprijsOorspronkelijk
                 ,@ods_Brutoprijs
                 ,@ods_KortingspercOorspronkelijk
                 ,@ods_Kortingsperc
                 ,@ods_KortingsCode
                 ,@ods_NettoprijsOorspronkelijk
                 ,@ods_Nettoprijs
                 ,@ods_AantalOorspronkelijk
                 ,@ods_Aantal
                 ,@ods_AantalTeLeveren
                 ,@ods_AantalBO
                 ,@ods_PrijsEenheid
                 ,@ods_VerpakkingsEenheid
                 ,@ods_Verkoopeenheid
                 ,@ods_Btwcode
                 ,@ods_Regelsoort
                 ,@ods_RegelTotaal
                 ,@ods_ArtikelGroep
                 ,@ods_Kourantheidskode
                 ,@ods_Kode_Voorraad
                 ,@ods_PartsnetOpgehaald
                 ,@ods_PrijsAangepastDoorGebruiker
                 ,@ods_RegelStatus
                 ,@ods_AantalBesteld
                 ,@TmsCreate
                 ,@ods_LinkID
                 ,@ods_Printen
                 ,@ods_VerwerkingsID
                 ,@ods_VerwerkingKostenKent
                 ,@ods_BovagKode
                 ,@ods_KostprijsArbeid)"

        ' uniqueId must be the invoice line's original ID, because ohds_OrderDetailID in the
        ' history table holds the old value.
        Dim subTable = _dbSession.GetDataTable(selectSubRegelSql, uniqueId)

        ' A line with no sub-rows inserts nothing here.
        For Each row As DataRow In subTable.Rows
            Dim subregel As New DboOrderHistDetailSubRow(row)
            ' A new command is created for each row so that each insert gets its own parameter
            ' set, while the SQL text is built once above the loop.
            Dim cmd = DataCommand.Create(insertSubRegelSql)

            ' The sub-row gets a fresh ID, and mapping its OrderDetailID yields the same new GUID
            ' that CreateOrderRegel stored as od_UniqueID, so the copied sub-row points at the
            ' copied parent line.
            cmd.AddParameter("ods_ID", GetMappedId(subregel.ohds_ID))
            cmd.AddParameter("ods_OrderDetailID", GetMappedId(subregel.ohds_OrderDetailID))
            cmd.AddParameter("ods_Filiaalnr", filiaalnr)
            cmd.AddParameter("ods_Ordernr", ordernr)
            ' Unlike the parent lines, which MaakWerkorder renumbers, sub-rows keep their line
            ' number and internal line number from the history row.
            cmd.AddParameter("ods_Regelnr", subregel.ohds_Regelnr)
            cmd.AddParameter("ods_InternRegelnr", subregel.ohds_InternRegelnr)
            cmd.AddParameter("ods_InternArtikelnr", subregel.ohds_InternArtikelnr)
            cmd.AddParameter("ods_Artikelnr", subregel.ohds_Artikelnr)
            cmd.AddParameter("ods_Omschrijving", subregel.ohds_Omschrijving)
            cmd.AddParameter("ods_BrutoprijsArtikelStam", subregel.ohds_BrutoprijsArtikelStam)
            cmd.AddParameter("ods_BrutoprijsOorspronkelijk", subregel.ohds_BrutoprijsOorspronkelijk)
            cmd.AddParameter("ods_Brutoprijs", subregel.ohds_Brutoprijs)
            cmd.AddParameter("ods_KortingspercOorspronkelijk", subregel.ohds_KortingspercOorspronkelijk)
            cmd.AddParameter("ods_Kortingsperc", subregel.ohds_Kortingsperc)
            cmd.AddParameter("ods_KortingsCode", subregel.ohds_KortingsCode)
            cmd.AddParameter("ods_NettoprijsOorspronkelijk", subregel.ohds_NettoprijsOorspronkelijk)
            cmd.AddParameter("ods_Nettoprijs", subregel.ohds_Nettoprijs)
            cmd.AddParameter("ods_AantalOorspronkelijk", subregel.ohds_AantalOorspronkelijk)
            cmd.AddParameter("ods_Aantal", subregel.ohds_Aantal)
            cmd.AddParameter("ods_AantalTeLeveren", subregel.ohds_AantalTeLeveren)
            cmd.AddParameter("ods_AantalBO", 0)
            cmd.AddParameter("ods_PrijsEenheid", subregel.ohds_PrijsEenheid)
            cmd.AddParameter("ods_VerpakkingsEenheid", subregel.ohds_VerpakkingsEenheid)
            cmd.AddParameter("ods_Verkoopeenheid", subregel.ohds_Verkoopeenheid)
            cmd.AddParameter("ods_Btwcode", subregel.ohds_Btwcode)
            cmd.AddParameter("ods_Regelsoort", subregel.ohds_Regelsoort)
            cmd.AddParameter("ods_RegelTotaal", subregel.ohds_RegelTotaal)
            cmd.AddParameter("ods_ArtikelGroep", subregel.ohds_ArtikelGroep)
            cmd.AddParameter("ods_Kourantheidskode", subregel.ohds_Kourantheidskode)
            cmd.AddParameter("ods_Kode_Voorraad", subregel.ohds_Kode_Voorraad)
            cmd.AddParameter("ods_PartsnetOpgehaald", subregel.ohds_PartsnetOpgehaald)
            cmd.AddParameter("ods_PrijsAangepastDoorGebruiker", subregel.ohds_PrijsAangepastDoorGebruiker)
            ' Status, back-order quantity and ordered quantity are reset here just as for the
            ' parent line, and TmsCreate records when the copy was made.
            cmd.AddParameter("ods_RegelStatus", AtlOrderRegelStatus.Standaard)
            cmd.AddParameter("ods_AantalBesteld", 0)
            cmd.AddParameter("TmsCreate", System.DateTime.Now)
            cmd.AddParameter("ods_LinkID", GetMappedId(subregel.ohds_LinkID))
            cmd.AddParameter("ods_Printen", subregel.ohds_Printen)
            cmd.AddParameter("ods_VerwerkingsID", subregel.ohds_VerwerkingsID)
            cmd.AddParameter("ods_VerwerkingKostenKent", subregel.ohds_VerwerkingKostenKent)
            cmd.AddParameter("ods_BovagKode", subregel.ohds_BovagKode)
            cmd.AddParameter("ods_KostprijsArbeid", subregel.ohds_KostprijsArbeid)

            _dbSession.ExecuteNonQuery(cmd)
        Next

    End Sub

End Class
