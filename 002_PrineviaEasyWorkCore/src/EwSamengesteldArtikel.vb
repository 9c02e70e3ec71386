' Turns an order line and its sub-lines into a stored composite article, and later places such an
' article into an order as a new line with copied sub-lines. CreateFromOrderRegel reads the line
' through EwOrderDetail. It writes one SamengesteldArtikel row plus one detail row per sub-line,
' then returns an instance that carries only the new ID. PlaatsInOrder takes that ID, appends an
' OrderDetail row after the order's highest line number and recreates the sub-lines beneath it.
' Each method does all its writes in one transaction on its own connection and turns any failure
' into an EwException.
Imports Prinevia.QuickORM
Imports Prinevia.EasyWork.Core.Enums

''' <summary>
''' The EwSamengesteldArtikel doesn't work on the "SamengesteldArtikel" table directly.
''' So this object is more a helper class than a real "ewbo" type.
''' But it was convenient to use it in this form.
''' </summary>
Public Class EwSamengesteldArtikel

#Region " Public properties and methods "

	Public Sub New()
	End Sub

	Public Property ID As Guid?
		Get
			ID = Me.m_ID
		End Get
		Set(ByVal Value As Guid?)
			Me.m_ID = Value
		End Set
	End Property

	''' <summary>
	''' The composite gets naam as its name and takes its description, total and VAT code from the
	''' order line. If the line is not found, the EwException is thrown before any transaction
	''' starts.
	''' </summary>
	Public Shared Function CreateFromOrderRegel(ctx As EwContext, orderDetailId As Guid, naam As String) As EwSamengesteldArtikel

		Dim salib As New EwSamengesteldArtikel

		Dim orderDetail As New EwOrderDetail(ctx, orderDetailId)
		Dim orderDetailRow As DboOrderDetailRow = orderDetail.Regel

		If orderDetailRow Is Nothing Then

			Throw New EwException("OrderDetail row niet gevonden voor id " & orderDetailId.ToString)

		End If

		' The sub-lines are read through EwOrderDetail before the connection opens, so this read
		' is outside the transaction.
		Dim orderSubDs As ExtDataSet = orderDetail.GetSubRegels()

		Dim sqlConn As ExtSqlConnection = Nothing
		Dim saLatest, sadLatest As ExtDataSet

		Try

			sqlConn = New ExtSqlConnection(ctx.ConnectionString)
			sqlConn.BeginTransaction()

			' ----- SamengesteldArtikel maken 
			saLatest = ExtDataSet.CreateEmptyDataSet(sqlConn, "SamengesteldArtikel")
			sadLatest = ExtDataSet.CreateEmptyDataSet(sqlConn, "SamengesteldArtikelDetail")

			Dim sa As New DboSamengesteldArtikelRow(saLatest.NewRow)
			' This new key becomes the header's ID and also the sgad_sga_id of every detail row
			' written below.
			sa.sga_id = Guid.NewGuid
			sa.sga_naam = naam
			sa.sga_omschrijving = orderDetailRow.od_Omschrijving
			sa.sga_totaalbedrag = orderDetailRow.od_RegelTotaal
			sa.sga_btwcode = orderDetailRow.od_Btwcode
			saLatest.Rows.Add(sa.LinkedDataRow)

			' The header is written before any detail rows that point to its sga_id.
			saLatest.Update()

			For Each dr As DataRow In orderSubDs.FirstTable.Rows

				Dim oder As New DboOrderDetailSubRow(dr)

				Dim sad As New DboSamengesteldArtikelDetailRow(sadLatest.NewRow)
				sad.OverwriteMode = True

				sad.sgad_id = Guid.NewGuid
				sad.sgad_sga_id = sa.sga_id

				sad.sgad_Regelnr = oder.ods_Regelnr
				sad.sgad_InternRegelnr = oder.ods_InternRegelnr
				sad.sgad_InternArtikelnr = oder.ods_InternArtikelnr
				sad.sgad_Artikelnr = oder.ods_Artikelnr
				sad.sgad_Omschrijving = oder.ods_Omschrijving
				sad.sgad_BrutoprijsArtikelStam = oder.ods_BrutoprijsArtikelStam
				sad.sgad_BrutoprijsOorspronkelijk = oder.ods_BrutoprijsOorspronkelijk
				sad.sgad_Brutoprijs = oder.ods_Brutoprijs
				' Discounts are reset and the net price is set to the gross price. For example, a
				' sub-line with gross 20 and 10% discount is stored with discount 0 and net 20.
				sad.sgad_KortingspercOorspronkelijk = 0
				sad.sgad_Kortingsperc = 0
				sad.sgad_KortingsCode = 0
				sad.sgad_NettoprijsOorspronkelijk = oder.ods_Brutoprijs
				sad.sgad_Nettoprijs = oder.ods_Brutoprijs
				sad.sgad_AantalOorspronkelijk = oder.ods_AantalOorspronkelijk
				sad.sgad_Aantal = oder.ods_Aantal
				sad.sgad_AantalTeLeveren = oder.ods_AantalTeLeveren
				sad.sgad_AantalBO = oder.ods_AantalBO
				sad.sgad_PrijsEenheid = oder.ods_PrijsEenheid
				sad.sgad_VerpakkingsEenheid = oder.ods_VerpakkingsEenheid
				sad.sgad_Verkoopeenheid = oder.ods_Verkoopeenheid
				sad.sgad_Btwcode = oder.ods_Btwcode
				sad.sgad_Regelsoort = oder.ods_Regelsoort
				sad.sgad_RegelTotaal = oder.ods_RegelTotaal
				sad.sgad_ArtikelGroep = oder.ods_ArtikelGroep
				sad.sgad_Kourantheidskode = oder.ods_Kourantheidskode
				sad.sgad_Kode_Voorraad = oder.ods_Kode_Voorraad
				sad.sgad_PartsnetOpgehaald = oder.ods_PartsnetOpgehaald
				sad.sgad_PrijsAangepastDoorGebruiker = oder.ods_PrijsAangepastDoorGebruiker
				sad.sgad_RegelStatus = oder.ods_RegelStatus
				sad.sgad_AantalBesteld = oder.ods_AantalBesteld
				sadLatest.Rows.Add(sad.LinkedDataRow)

			Next

			sadLatest.Update()

			sqlConn.CommitTransaction()

			' ID is only set after the commit, so a returned instance refers to rows that have
			' been committed.
			salib.ID = sa.sga_id

			Return salib

		Catch ex As Exception

			' sqlConn is still Nothing if opening the connection failed, so in that case there is
			' nothing to roll back.
			If sqlConn IsNot Nothing Then

				sqlConn.RollbackTransaction()

			End If

			' Only the message text of the original exception is carried into the EwException.
			Throw New EwException("Probleem bij het aanmaken van het samengestelde artikel : " & ex.Message)
		End Try

	End Function

	''' <summary>
	''' id must refer to a SamengesteldArtikel row. The order is identified by filiaalnr and
	''' ordernr.
	''' </summary>
	Public Shared Sub PlaatsInOrder(connectionString As String, filiaalnr As Int32, ordernr As Int32, id As Guid)

		Dim sqlConn As ExtSqlConnection = Nothing
		Dim sql As String

		Try

			sqlConn = New ExtSqlConnection(connectionString)
			sqlConn.BeginTransaction()

			Dim maxregelnr As Int32 = 0

			sql = "SELECT ISNULL(MAX(od_internregelnr),0) as MaxInternRegelnr, ISNULL(MAX(od_regelnr),0) as MaxRegelnr FROM OrderDetail WHERE od_filiaalnr = @filiaalnr AND od_ordernr = @ordernr"
			Dim cmdMax As New ExtSqlCommand(sql)

			cmdMax.AddSqlParameter("filiaalnr", filiaalnr)
			cmdMax.AddSqlParameter("ordernr", ordernr)
			' LET OP: Vanuit de order is dit soort code geintegreerd in de procedure "prcInsertRegelsOrderDetail"
			' Deze is vrij complex opgebouwd en daardoor moeilijk te hergebruiken. Daarom hier een kopie van deze code
			cmdMax.Connection = sqlConn

			' The query runs on the transaction's connection, so the maximum it reads and the row
			' inserted later belong to the same transaction.
			Dim mmMax As DataRow = cmdMax.GetFirstDataRow()

			maxregelnr = CInt(mmMax("MaxRegelnr"))
			Dim maxinternregelnr As Int32 = CInt(mmMax("MaxInternRegelnr"))

			' ------------------------------------------------------------------

			sql = "SELECT * FROM SamengesteldArtikel WHERE sga_id = @p0"
			Dim cmdsa As New ExtSqlCommand(sql)
			cmdsa.AddSqlParameter("p0", id)
			cmdsa.Connection = sqlConn

			Dim drsa As DataRow = cmdsa.GetFirstDataRow()
			Dim samengesteld As New DboSamengesteldArtikelRow(drsa)

			'  --- OrderDetail aanmaken
			Dim odds As ExtDataSet = ExtDataSet.CreateEmptyDataSet(sqlConn, "OrderDetail")
			' The composite line has no article number and a quantity of 1, with Regelsoort "S". A
			' total of 250 becomes the gross price, net price and line total.
			Dim od As DboOrderDetailRow = New DboOrderDetailRow(odds.NewRow)
			od.OverwriteMode = True

			' The ID is generated up front so that every sub-row created below can point to this
			' line through ods_OrderDetailID.
			Dim orderdetailid As Guid = Guid.NewGuid
			od.od_Filiaalnr = CShort(filiaalnr)
			od.od_Ordernr = ordernr
			od.od_Regelnr = maxregelnr + 1
			od.od_InternRegelnr = 0

			od.od_InternArtikelnr = 0
			od.od_Artikelnr = ""
			od.od_Omschrijving = samengesteld.sga_omschrijving
			od.od_Brutoprijs = samengesteld.sga_totaalbedrag
			od.od_Nettoprijs = samengesteld.sga_totaalbedrag

			od.od_Aantal = 1
			od.od_Btwcode = samengesteld.sga_btwcode
			od.od_Regelsoort = "S"
			od.od_RegelTotaal = samengesteld.sga_totaalbedrag
			od.od_PartsnetOpgehaald = 0
			od.od_UniqueID = orderdetailid

			od.od_Printen = EwPrintMode.Wel_Printen
			od.od_VerwerkingsID = 0
			od.od_VerwerkingKostenKent = False
			od.TmsCreate = Date.Now
			od.od_BovagKode = 0
			od.od_KostprijsArbeid = Nothing

			odds.Rows.Add(od.LinkedDataRow)
			odds.Update()

			' ------ Subregels aanmaken

			Dim linkid As Guid = Guid.NewGuid

			sql = "select * from SamengesteldArtikelDetail where (sgad_sga_id = @p0)"

			Dim dbcontext As New ExtDbContext(sqlConn)
			Dim oddsub As ExtDataSet = ExtDataSet.CreateEmptyDataSet(sqlConn, "OrderDetailSub")

			' The composite's detail rows are read on the same connection through the ExtDbContext
			' wrapper.
			Dim sub1 As DataTable = dbcontext.GetDataTable(sql, id)

			For Each drsub As DataRow In sub1.Rows

				Dim sa As DboSamengesteldArtikelDetailRow = New DboSamengesteldArtikelDetailRow(drsub)
				sa.OverwriteMode = True

				Dim ns As New DboOrderDetailSubRow(oddsub.NewRow)
				ns.OverwriteMode = True

				ns.ods_ID = Guid.NewGuid
				ns.ods_OrderDetailID = orderdetailid

				ns.ods_Filiaalnr = CShort(filiaalnr)
				ns.ods_Ordernr = ordernr
				ns.ods_Printen = EwPrintMode.Wel_Printen

				' Sub-line numbers are copied from the stored detail and are not renumbered
				' against the target order.
				ns.ods_Regelnr = sa.sgad_Regelnr
				ns.ods_InternRegelnr = sa.sgad_InternRegelnr
				ns.ods_InternArtikelnr = sa.sgad_InternArtikelnr
				ns.ods_Artikelnr = sa.sgad_Artikelnr
				ns.ods_Omschrijving = sa.sgad_Omschrijving
				ns.ods_BrutoprijsArtikelStam = sa.sgad_BrutoprijsArtikelStam
				ns.ods_BrutoprijsOorspronkelijk = sa.sgad_BrutoprijsOorspronkelijk
				ns.ods_Brutoprijs = sa.sgad_Brutoprijs
				ns.ods_KortingspercOorspronkelijk = sa.sgad_KortingspercOorspronkelijk
				ns.ods_Kortingsperc = sa.sgad_Kortingsperc
				ns.ods_KortingsCode = sa.sgad_KortingsCode
				ns.ods_NettoprijsOorspronkelijk = sa.sgad_NettoprijsOorspronkelijk
				ns.ods_Nettoprijs = sa.sgad_Nettoprijs
				ns.ods_AantalOorspronkelijk = sa.sgad_AantalOorspronkelijk
				ns.ods_Aantal = sa.sgad_Aantal
				ns.ods_AantalTeLeveren = sa.sgad_AantalTeLeveren
				ns.ods_AantalBO = sa.sgad_AantalBO
				ns.ods_PrijsEenheid = sa.sgad_PrijsEenheid
				ns.ods_VerpakkingsEenheid = sa.sgad_VerpakkingsEenheid
				ns.ods_Verkoopeenheid = sa.sgad_Verkoopeenheid
				ns.ods_Btwcode = sa.sgad_Btwcode
				ns.ods_Regelsoort = sa.sgad_Regelsoort
				ns.ods_RegelTotaal = sa.sgad_RegelTotaal
				ns.ods_ArtikelGroep = sa.sgad_ArtikelGroep
				ns.ods_Kourantheidskode = sa.sgad_Kourantheidskode
				ns.ods_PartsnetOpgehaald = sa.sgad_PartsnetOpgehaald
				ns.ods_PrijsAangepastDoorGebruiker = sa.sgad_PrijsAangepastDoorGebruiker
				ns.ods_RegelStatus = sa.sgad_RegelStatus
				ns.ods_AantalBesteld = sa.sgad_AantalBesteld
				ns.ods_BovagKode = 0
				ns.ods_KostprijsArbeid = Nothing

				' Voorraadkode ophalen
				Dim drArt As DataRow = dbcontext.GetFirstDataRow("SELECT * FROM ArtikelStam WHERE art_InternArtikelnr = @p0", sa.sgad_InternArtikelnr)

				' The stock code comes from the current ArtikelStam row, not from the stored
				' detail. If no article is found, the field keeps the new row's default.
				If drArt IsNot Nothing Then
					Dim rowArt As New DboArtikelStamRow(drArt)
					ns.ods_Kode_Voorraad = rowArt.art_Kode_voorraad
				End If

				' All sub-rows from one placement share the same linkid.
				ns.ods_LinkID = linkid

				ns.TmsCreate = DateTime.Now
				ns.ods_VerwerkingsID = 0
				ns.ods_VerwerkingKostenKent = False

				oddsub.Rows.Add(ns.LinkedDataRow)

			Next

			' All sub-rows are saved in one Update after the loop. If it fails, the rollback also
			' removes the OrderDetail row written above.
			oddsub.Update()

			sqlConn.CommitTransaction()

		Catch ex As Exception

			If sqlConn IsNot Nothing Then

				sqlConn.RollbackTransaction()

			End If

			Throw New EwException("Probleem bij het aanmaken van het samengestelde artikel : " & ex.Message)

		End Try

	End Sub

#End Region

#Region " Private constants and variables "

	''' <summary>
	''' The ID of the composite article, which CreateFromOrderRegel sets once its rows have been
	''' committed.
	''' </summary>
	Private m_ID As Guid?

#End Region

End Class
