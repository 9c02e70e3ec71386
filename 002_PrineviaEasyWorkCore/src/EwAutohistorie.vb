' Keeps a per-vehicle history in the Autohistorie table: invoices, work orders, quotes, car
' purchases and sales, owner changes, user documents and RDW transactions. Each row holds a type
' code and a type-specific object from the nested ExD_ classes, serialized into ah_DataXML. The
' add*Link functions write these rows, and GetAutoHistorie reads one vehicle's rows back as
' AutohistorieDisplayRow objects, with a built description and optional text search.
' getLinkedDocument and ExportToText then turn display rows into detail tables, documents or an
' 80-column text report. The stored type code decides which ExD_ class reads the XML, so writers
' and readers must use the same pairing.
Imports System.Text
Imports Prinevia
Imports Prinevia.Common.Data
Imports Prinevia.EasyCore
Imports Prinevia.Generic
Imports Prinevia.QuickORM
Imports System.Xml.Linq
Imports System.IO

''' <summary>
''' Every member is Shared and no instance of the class is created in this code. Callers pass the
''' connection string on each call, and no state is kept between calls.
''' </summary>
Public Class EwAutohistorie

#Region "Serializable objects"

	''' <summary>
	''' Payload of Eigen_document rows. Documentnummer, together with the history row ID, locates
	''' the stored document through DboDocumentenRow.GetDocument.
	''' </summary>
	<Serializable()>
	Public Class ExD_EigenDocument
		Public Property Documentnummer As Integer
	End Class

	''' <summary>
	''' Shared by Werkorder, Factuur and Offerte rows. For invoices, Documentnummer is the key into
	''' OrderHistDetail and OrderHistHeader. Filiaalnummer is passed to the document exporter only
	''' by the Factuur branch of getLinkedDocument.
	''' </summary>
	<Serializable()>
	Public Class ExD_WerkorderFactuurOfferte
		Public Property Filiaalnummer As Integer
		Public Property Documentnummer As Integer
		Public Property Documentdatum As DateTime
		Public Property TotaalBedrag As Decimal
	End Class

	''' <summary>
	''' Used for both Autoinkoop and Autoverkoop rows. It carries no branch number, so
	''' getLinkedDocument passes branch 0 to the exporter and looks up OrderHistDetail with
	''' Documentnummer as the invoice number.
	''' </summary>
	<Serializable()>
	Public Class ExD_AutoInkoopVerkoop
		Public Property Documentnummer As Integer
		Public Property Documentdatum As DateTime
		Public Property TotaalBedrag As Decimal
	End Class

	''' <summary>
	''' Base payload for RDW transactions. getLinkedDocument converts AntwoordVelden into a
	''' DataTable with PropertyList.PropertyListToDataTable, and ExportToText prints columns 0 and 1
	''' of that table as label and text. getLinkedDocument reads RDW_WOK_status,
	''' RDW_raadplegen_voertuiggegevens and RDW_auto_demontage rows through this base class.
	''' </summary>
	<Serializable()>
	Public Class ExD_RDWTransactieAlgemeen
		Public Property Transactienummer As String
		Public Property Transactiedatum As DateTime
		Public Property AntwoordVelden As List(Of PropertyList)
		Public Property OpmerkingRDW As String
	End Class

	''' <summary>
	''' Written by the four RDW document functions (bedrijfsvoorraadbewijs, vrijwaringsbewijs,
	''' exportkentekenbewijs, kentekencard overdrachtsverklaring). Documentnummer plus the history
	''' row ID, which those functions take from the caller as linkID, point to the stored document
	''' row.
	''' </summary>
	<Serializable()>
	Public Class ExD_RDWTransactieAlgemeenMetDocument
		Inherits ExD_RDWTransactieAlgemeen
		Public Property Documentnummer As Integer
	End Class

	''' <summary>
	''' Written by addRDWTellerstandLink. createOmschrijvingBySoort puts Tellerstand after the type
	''' name in the description.
	''' </summary>
	<Serializable()>
	Public Class ExD_RDWTellerstandRegistratie
		Inherits ExD_RDWTransactieAlgemeen
		Public Property Tellerstand As Integer
		Public Property Tellersoort As String
	End Class

	''' <summary>
	''' Written by addRDWAPKLink. LinkIdAPKFormulier is the key for DboAPKFormRow.GetRecord, whose
	''' PDF getLinkedDocument returns. APKGoedgekeurd and Steekproef decide the text of the
	''' description.
	''' </summary>
	<Serializable()>
	Public Class ExD_RDWAPK
		Inherits ExD_RDWTransactieAlgemeen
		Public Property LinkIdAPKFormulier As Guid
		Public Property Tellerstand As Integer
		Public Property Tellersoort As String
		Public Property APKVervalDatum As DateTime
		Public Property APKGoedgekeurd As Boolean
		Public Property EindeQuarantaine As DateTime
		''' <summary>
		''' For a DateTime, Nothing is its default value DateTime.MinValue. The property is
		''' therefore True for any other stored end of quarantine, and a payload written without one
		''' reads as no sample.
		''' </summary>
		Public ReadOnly Property Steekproef As Boolean
		  Get
			Return EindeQuarantaine <> Nothing
		  End Get
		End Property
	End Class

	<Serializable()>
	Public Class ExD_RDWWOKstatus
		Inherits ExD_RDWTransactieAlgemeen
		Public Property WOKstatus As String
	End Class

	''' <summary>
	''' Shared by the three Wijziging_ row types; only ah_Soort tells owner, driver and company
	''' changes apart. createOmschrijvingBySoort renders it as the new name and number followed by
	''' the old ones.
	''' </summary>
	<Serializable()>
	Public Class ExD_WijzigingeigenaarBestuurderBedrijf
		Public Property KlantnrOud As Integer
		Public Property KlantnaamOud As String
		Public Property KlantnrNieuw As Integer
		Public Property KlantnaamNieuw As String
	End Class

#End Region

#Region "Extended objects"
	''' <summary>
	''' One history row in display form, filled by GetAutoHistorie. xmlData keeps the parsed
	''' ah_DataXML so that getLinkedDocument, findInSubrows and ExportToText can read the typed
	''' payload again without another query.
	''' </summary>
	Public Class AutohistorieDisplayRow
		Public Property ID As Guid
		Public Property Datum As Date
		Public Property Tellerstand As Integer
		Public Property TellerstandOvergenomen As Boolean
		Public Property SoortCode As DboAutohistorieRow.Regelsoort
		Public ReadOnly Property SoortOmschrijving As String
		  Get
			' The enum name with underscores turned into spaces, e.g. RDW_APK_melding becomes RDW
			' APK melding. A code with no matching enum member comes out as its number.
			' createOmschrijvingBySoort uses this text as the prefix of each description.
			Return SoortCode.ToString.Replace("_", " ")
		  End Get
		End Property
		Public Property ItemOmschrijving As String
		Public Property xmlData As Xml.XmlDocument
	End Class
	''' <summary>
	''' Result of getLinkedDocument. The property defaults mean nothing was found: no bytes, type
	''' Geen, read-only, deletable, no Data. The exporter-based branches set DocumentType and the
	''' flags without filling Document. The caller owns the instance and disposes it to release the
	''' DataSet.
	''' </summary>
	Public Class LinkedData
		Implements IDisposable

		Public Property DocumentAlleenLezen As Boolean = True
		Public Property DocumentNietVerwijderen As Boolean = False
		Public Property DocumentType As EcDocumentTypes.DocumentTypes = EcDocumentTypes.DocumentTypes.Geen
		Public Property Document As Byte() = Nothing
		Public Property Data As DataSet = Nothing
#Region "IDisposable Support"
		Private disposedValue As Boolean ' To detect redundant calls

		' IDisposable
		Protected Overridable Sub Dispose(ByVal disposing As Boolean)
			' disposedValue turns repeated Dispose calls into no-ops. Only the DataSet is
			' disposed; the Document byte array is left to the garbage collector.
			If Not Me.disposedValue Then
				If disposing Then
					If Data IsNot Nothing Then
						Data.Dispose()
					End If
				End If

			End If
			Me.disposedValue = True
		End Sub

		' This code added by Visual Basic to correctly implement the disposable pattern.
		Public Sub Dispose() Implements IDisposable.Dispose
			'Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
			Dispose(True)
		End Sub

#End Region

	End Class
#End Region

#Region "Adhistorie regels"
	''' <summary>
	''' Reads one vehicle's history, newest first, for the days vanDatum through totDatum. A
	''' non-empty categorieen keeps only those type codes, and uitgeslotenCategorieen drops type
	''' codes. Both lists go through CategorieenToString, so {3,5} becomes ah_Soort IN (3,5);
	''' Nothing or an empty array leaves that filter out. Each row is then mapped to a display row.
	''' When zoekTekst is set, a row is kept only if the text occurs in its description or its
	''' detail data.
	''' </summary>
	Public Shared Function GetAutoHistorie(connectionstring As String, filiaalnr As Integer, kentekenGuid As Guid, zoekTekst As String, categorieen As Integer(), uitgeslotenCategorieen As Integer(), vanDatum As DateTime, totDatum As DateTime) As List(Of AutohistorieDisplayRow)
		GetAutoHistorie = New List(Of AutohistorieDisplayRow)

		Dim sql As String = ""
		AddStr(sql, "SELECT     Autohistorie.ah_ID, Autohistorie.ah_Tellerstand, Autohistorie.ah_TellerstandOvergenomen, ")
		AddStr(sql, "                     Autohistorie.ah_Soort, Autohistorie.ah_Omschrijving, Autohistorie.ah_OpslagDatum, ")
		AddStr(sql, "                      Autohistorie.ah_DataXML")
		AddStr(sql, "FROM         Autohistorie")
		' Both date parameters are passed as .Date, and the upper bound is the day after totDatum,
		' exclusive, so any time on the totDatum day is included. Factuur, Autoinkoop and
		' Autoverkoop rows store their document date in ah_OpslagDatum, so they are filtered and
		' sorted on that date, not on when they were saved.
		AddStr(sql, "WHERE     (Autohistorie.ah_KentekenGuid = @kentekenGuid) and (Autohistorie.ah_OpslagDatum >= @vandatum) and (Autohistorie.ah_OpslagDatum < DATEADD(dd, 1, @totdatum))")

		If categorieen IsNot Nothing AndAlso categorieen.Length <> 0 Then
			AddStr(sql, " and (Autohistorie.ah_Soort IN (" & CategorieenToString(categorieen) & "))")
		End If
		If uitgeslotenCategorieen IsNot Nothing AndAlso uitgeslotenCategorieen.Length <> 0 Then
			AddStr(sql, " and (Autohistorie.ah_Soort NOT IN (" & CategorieenToString(uitgeslotenCategorieen) & "))")
		End If

		AddStr(sql, "ORDER BY  Autohistorie.ah_OpslagDatum DESC")

		Dim ec As ExtSqlCommand = New ExtSqlCommand(sql, False, connectionstring)
		ec.AddSqlParameter("kentekenGuid", kentekenGuid)
		ec.AddSqlParameter("vandatum", vanDatum.Date)
		ec.AddSqlParameter("totdatum", totDatum.Date)

		Dim dt As DataTable = ec.GetDataTable
		If dt IsNot Nothing Then
			For Each dr As DataRow In dt.Rows
				Dim ahr As New AutohistorieDisplayRow

				' Missing columns fall back to defaults: no date, type code 0, odometer 0, not
				' taken over.
				ahr.Datum = FixDBNullDate(dr("ah_OpslagDatum"), Nothing)
				ahr.ID = FixDBNullGUID(dr("ah_ID"))
				ahr.SoortCode = FixDBNullInt(dr("ah_Soort"), 0)
				ahr.Tellerstand = FixDBNullInt(dr("ah_Tellerstand"), 0)
				ahr.TellerstandOvergenomen = FixDBNullBool(dr("ah_TellerstandOvergenomen"), False)
				' The description is built from its own parse of ah_DataXML, and the next line
				' parses the column again for xmlData. For Factuur rows this call also queries the
				' order header and the internal-lines check, so each invoice row adds queries.
				ahr.ItemOmschrijving = createOmschrijvingBySoort(connectionstring, filiaalnr, FixDBNullString(dr("ah_Omschrijving"), ""), FixDBNullXML(dr("ah_DataXML")), ahr.SoortCode, ahr.SoortOmschrijving)
				ahr.xmlData = FixDBNullXML(dr("ah_DataXML"))

				' Matching is case-insensitive through ToLower on both sides. The description is
				' tested first; findInSubrows returns at once if that matched, so detail queries
				' run only for rows whose description lacks the text.
				Dim foundZoekTekst As Boolean = False
				If Not String.IsNullOrEmpty(zoekTekst) Then
					foundZoekTekst = foundZoekTekst Or ahr.ItemOmschrijving.ToLower.Contains(zoekTekst.ToLower)
					findInSubrows(connectionstring, zoekTekst, ahr, foundZoekTekst)
					If foundZoekTekst Then
						GetAutoHistorie.Add(ahr)
					End If
				Else
					GetAutoHistorie.Add(ahr)
				End If

			Next
		End If


	End Function

	''' <summary>
	''' Sets foundZoekTekst when zoekTekst occurs in the data behind a history row, and never clears
	''' it. Invoice, car purchase and car sale rows are searched in their OrderHistDetail lines.
	''' Eigen_document rows are searched in the text of a plain or RTF document. Werkorder, Offerte
	''' and all other types are not searched, so they can match only on their description.
	''' </summary>
	Private Shared Sub findInSubrows(connectionstring As String, zoekTekst As String, masterRow As AutohistorieDisplayRow, ByRef foundZoekTekst As Boolean)
		If foundZoekTekst Then
			Exit Sub
		End If

		Select Case masterRow.SoortCode
			Case DboAutohistorieRow.Regelsoort.Werkorder, DboAutohistorieRow.Regelsoort.Offerte
				' Voorlopig niet doorzoeken
			Case DboAutohistorieRow.Regelsoort.Factuur
				Dim err As String = ""
				' A payload that cannot be read as this type leaves culDoc Nothing and the row
				' unsearched; err is not inspected.
				Dim culDoc As ExD_WerkorderFactuurOfferte = DeserializeXML(Of ExD_WerkorderFactuurOfferte)(masterRow.xmlData, err)
				If culDoc IsNot Nothing Then
					Dim sql As String = ""
					AddStr(sql, "SELECT     ohd_Aantal, ohd_Artikelnr, ohd_Omschrijving")
					AddStr(sql, "FROM         OrderHistDetail")
					AddStr(sql, "WHERE     (ohd_Faktuurnr = @factuurnr)")
					AddStr(sql, "ORDER BY ohd_Regelnr")
					Dim ec = New ExtSqlCommand(sql, False, connectionstring)
					ec.AddSqlParameter("factuurnr", culDoc.Documentnummer)
					Dim dt As DataTable = ec.GetDataTable
					If dt IsNot Nothing Then
						For Each dr As DataRow In dt.Rows
							' Each line is tested on quantity, article number and description, and
							' the Else branch leaves the loop at the first match. The quantity is
							' formatted with two decimals in the current culture, e.g. 1.5 becomes
							' 1.50 or 1,50, so a quantity search has to use that form.
							If Not foundZoekTekst AndAlso Not String.IsNullOrEmpty(zoekTekst) Then
								foundZoekTekst = foundZoekTekst Or (FixDBNullDouble(dr("ohd_Aantal"), 0).ToString("0.00").ToLower.Contains(zoekTekst.ToLower) OrElse
													FixDBNullString(dr("ohd_Artikelnr"), "").ToLower.Contains(zoekTekst.ToLower) OrElse
													FixDBNullString(dr("ohd_Omschrijving"), "").ToLower.Contains(zoekTekst.ToLower))
							Else
								Exit For
							End If
						Next
					End If
				End If
			' Same line search as for Factuur, with the document number of an
			' ExD_AutoInkoopVerkoop payload used as the invoice number in OrderHistDetail.
			Case DboAutohistorieRow.Regelsoort.Autoinkoop, DboAutohistorieRow.Regelsoort.Autoverkoop
				Dim err As String = ""
				Dim culDoc As ExD_AutoInkoopVerkoop = DeserializeXML(Of ExD_AutoInkoopVerkoop)(masterRow.xmlData, err)
				If culDoc IsNot Nothing Then
					Dim sql As String = ""
					AddStr(sql, "SELECT     ohd_Aantal, ohd_Artikelnr, ohd_Omschrijving")
					AddStr(sql, "FROM         OrderHistDetail")
					AddStr(sql, "WHERE     (ohd_Faktuurnr = @factuurnr)")
					AddStr(sql, "ORDER BY ohd_Regelnr")
					Dim ec = New ExtSqlCommand(sql, False, connectionstring)
					ec.AddSqlParameter("factuurnr", culDoc.Documentnummer)
					Dim dt As DataTable = ec.GetDataTable
					If dt IsNot Nothing Then
						For Each dr As DataRow In dt.Rows
							If Not foundZoekTekst AndAlso Not String.IsNullOrEmpty(zoekTekst) Then
								foundZoekTekst = foundZoekTekst Or (FixDBNullDouble(dr("ohd_Aantal"), 0).ToString("0.00").ToLower.Contains(zoekTekst.ToLower) OrElse
													FixDBNullString(dr("ohd_Artikelnr"), "").ToLower.Contains(zoekTekst.ToLower) OrElse
													FixDBNullString(dr("ohd_Omschrijving"), "").ToLower.Contains(zoekTekst.ToLower))
							Else
								Exit For
							End If
						Next
					End If
				End If
			Case DboAutohistorieRow.Regelsoort.Eigen_document
				' text documenten doorzoeken
				Dim err As String = ""
				Dim culDoc As ExD_EigenDocument = DeserializeXML(Of ExD_EigenDocument)(masterRow.xmlData, err)
				If culDoc IsNot Nothing Then
					' The document row is keyed by the history row ID plus the document number
					' from the payload.
					Dim doc = DboDocumentenRow.GetDocument(connectionstring, masterRow.ID, culDoc.Documentnummer)
					If doc IsNot Nothing Then
						Select Case doc.DocumentType
							' Only text types are searched. RTF is searched as stored, so words
							' inside its markup can match as well as the visible text.
							Case EcDocumentTypes.DocumentTypes.Platte_tekst, EcDocumentTypes.DocumentTypes.RTF_tekst
								If doc.doc_Data IsNot Nothing Then

									Dim txt As String = ""
									' Guesses the encoding from the first bytes. Zeros at
									' positions 1, 3 and 5 match UTF-16 little-endian text
									' made of ASCII characters, for example "A" stored as 0x41
									' 0x00. Anything else is read as UTF-8. Data of 5 bytes or
									' fewer is always read as UTF-8.
									If doc.doc_Data.Length > 5 Then
										If doc.doc_Data(1) = 0 AndAlso doc.doc_Data(3) = 0 AndAlso doc.doc_Data(5) = 0 Then
											txt = Encoding.Unicode.GetString(doc.doc_Data)
										Else
											txt = Encoding.UTF8.GetString(doc.doc_Data)
										End If
									Else
										txt = Encoding.UTF8.GetString(doc.doc_Data)
									End If

									' IndexOf with OrdinalIgnoreCase compares without culture
									' rules, unlike the ToLower matching used for order lines.
									foundZoekTekst = foundZoekTekst Or (txt.IndexOf(zoekTekst, StringComparison.OrdinalIgnoreCase) >= 0)

								End If
						End Select
						doc = Nothing
					End If
				End If

		End Select
	End Sub

	''' <summary>
	''' Wraps the given tables in a new DataSet in list order, so the first table becomes Tables(0).
	''' A DataTable can belong to only one DataSet, so a table already in another set cannot be
	''' passed.
	''' </summary>
	Private Shared Function CreateDataset(tables As List(Of DataTable)) As DataSet
		Dim result As New DataSet

		For Each tbl In tables
			result.Tables.Add(tbl)
		Next

		Return result
	End Function

	''' <summary>
	''' Collects what belongs to a history row for display: detail tables in Data, and document
	''' bytes in Document or a document loaded into documentExporter. SoortCode picks the branch.
	''' Unreadable XML or a missing record leaves the LinkedData defaults, and types without a case
	''' here, such as Werkorder and Offerte, return the defaults. Bandenwissel is handed to
	''' xmlDataFunction with the type code and the raw XML.
	''' </summary>
	Public Shared Function getLinkedDocument(connectionstring As String, displayRow As AutohistorieDisplayRow, documentExporter As IDocumentExporter, xmlDataFunction As Func(Of DboAutohistorieRow.Regelsoort, Xml.XmlDocument, DataSet)) As LinkedData
		getLinkedDocument = New LinkedData
		If displayRow Is Nothing Then
			Exit Function
		End If

		Select Case displayRow.SoortCode
			Case DboAutohistorieRow.Regelsoort.Autoinkoop
				Dim inkoopDoc As ExD_AutoInkoopVerkoop = getTypedXMLData(Of ExD_AutoInkoopVerkoop)(displayRow.xmlData)
				If inkoopDoc Is Nothing Then
					Exit Function
				End If

				' Vraag projectdata op
				Dim ctx As New ExtDbContext(connectionstring)

				' The CDATA block in an XML literal holds multi-line SQL, and x.Value gives the
				' text. The columns are aliased to Aantal, Artikelnummer, Omschrijving, Stuksprijs
				' and Totaal, and ExportToText reads those aliases, so renaming them breaks the
				' report. ohd_Filiaalnr and ohd_Ordernr keep their names for the sub-line lookup
				' below.
				Dim x As XElement = <sql><![CDATA[
SELECT        ohd_Aantal AS Aantal, ohd_Artikelnr AS Artikelnummer, ohd_Omschrijving AS Omschrijving, ohd_Nettoprijs AS Stuksprijs, ohd_RegelTotaal AS Totaal, ohd_Filiaalnr, ohd_Ordernr, ohd_UniqueID
FROM            OrderHistDetail
WHERE        (ohd_Faktuurnr = @p0)
ORDER BY ohd_Regelnr
]]></sql>

				' The arguments line up with the @p0 and @p1 placeholders in the SQL text; here
				' the document number fills @p0.
				Dim ecs As ExtSqlCommand = ExtSqlCommand.CreateWithParams(x.Value, inkoopDoc.Documentnummer)

				' Table 0 always holds the detail lines; a sub-line table, if one is added,
				' becomes table 1.
				getLinkedDocument.Data = CreateDataset(New List(Of DataTable) From {ctx.GetDataTable(ecs)})

				' indien er een ordernummer bekend is ook de subdata schermen vullen
				If getLinkedDocument.Data.Tables.Count > 0 AndAlso getLinkedDocument.Data.Tables(0).Rows.Count > 0 AndAlso CInt(getLinkedDocument.Data.Tables(0).Rows(0)("ohd_Ordernr")) > 0 Then
					' Only the first detail row's branch and order number are used. With no detail
					' rows, or an ohd_Ordernr of 0, no sub-lines are read. The sub-line table is
					' added only when it has rows, so consumers must check Tables.Count before
					' reading table 1.
					Dim sx As XElement = <sql><![CDATA[
SELECT        ohds_Aantal AS Aantal, ohds_Artikelnr AS Artikelnummer, ohds_Omschrijving AS Omschrijving, ohds_Nettoprijs AS Stuksprijs, ohds_RegelTotaal AS Totaal, ohds_OrderDetailID
FROM            OrderHistDetailSub
WHERE        (ohds_Filiaalnr = @p0) AND (ohds_Ordernr = @p1)
]]></sql>
					ecs = ExtSqlCommand.CreateWithParams(sx.Value, getLinkedDocument.Data.Tables(0).Rows(0)("ohd_Filiaalnr"), getLinkedDocument.Data.Tables(0).Rows(0)("ohd_Ordernr"))
					Dim dtSub As DataTable = ctx.GetDataTable(ecs)
					If dtSub IsNot Nothing AndAlso dtSub.Rows.Count > 0 Then
						getLinkedDocument.Data.Tables.Add(dtSub)
					End If
				End If

				' Vraag document op
				If documentExporter IsNot Nothing Then
					Try
						' Branch 0 is passed because the purchase payload has no branch number.
						' DocumentType and the flags are set only after both exporter calls
						' return, so a failure leaves them at their defaults while the tables
						' already loaded are kept.
						documentExporter.LoadDocument(0, 1, inkoopDoc.Documentnummer)
						documentExporter.SetBackground()
						getLinkedDocument.DocumentType = EcDocumentTypes.DocumentTypes.Acrobat
						getLinkedDocument.DocumentAlleenLezen = True
						getLinkedDocument.DocumentNietVerwijderen = True
					Catch omex As OutOfMemoryException
						' An out-of-memory error is shown in a message box. Any other exception
						' from the exporter is swallowed, and the method still returns the loaded
						' tables.
						MsgBox(omex.Message)
					Catch ex As Exception
					End Try
				End If
			' Same steps as the Autoinkoop branch, using the sale payload.
			Case DboAutohistorieRow.Regelsoort.Autoverkoop
				Dim verkoopDoc As ExD_AutoInkoopVerkoop = getTypedXMLData(Of ExD_AutoInkoopVerkoop)(displayRow.xmlData)
				If verkoopDoc Is Nothing Then
					Exit Function
				End If

				' Vraag projectdata op
				Dim ctx As New ExtDbContext(connectionstring)

				Dim x As XElement = <sql><![CDATA[
SELECT        ohd_Aantal AS Aantal, ohd_Artikelnr AS Artikelnummer, ohd_Omschrijving AS Omschrijving, ohd_Nettoprijs AS Stuksprijs, ohd_RegelTotaal AS Totaal, ohd_Filiaalnr, ohd_Ordernr, ohd_UniqueID
FROM            OrderHistDetail
WHERE        (ohd_Faktuurnr = @p0)
ORDER BY ohd_Regelnr
]]></sql>

				Dim ecs As ExtSqlCommand = ExtSqlCommand.CreateWithParams(x.Value, verkoopDoc.Documentnummer)

				getLinkedDocument.Data = CreateDataset(New List(Of DataTable) From {ctx.GetDataTable(ecs)})

				' indien er een ordernummer bekend is ook de subdata schermen vullen
				If getLinkedDocument.Data.Tables.Count > 0 AndAlso getLinkedDocument.Data.Tables(0).Rows.Count > 0 AndAlso CInt(getLinkedDocument.Data.Tables(0).Rows(0)("ohd_Ordernr")) > 0 Then
					Dim sx As XElement = <sql><![CDATA[
SELECT        ohds_Aantal AS Aantal, ohds_Artikelnr AS Artikelnummer, ohds_Omschrijving AS Omschrijving, ohds_Nettoprijs AS Stuksprijs, ohds_RegelTotaal AS Totaal, ohds_OrderDetailID
FROM            OrderHistDetailSub
WHERE        (ohds_Filiaalnr = @p0) AND (ohds_Ordernr = @p1)
]]></sql>
					ecs = ExtSqlCommand.CreateWithParams(sx.Value, getLinkedDocument.Data.Tables(0).Rows(0)("ohd_Filiaalnr"), getLinkedDocument.Data.Tables(0).Rows(0)("ohd_Ordernr"))
					Dim dtSub As DataTable = ctx.GetDataTable(ecs)
					If dtSub IsNot Nothing AndAlso dtSub.Rows.Count > 0 Then
						getLinkedDocument.Data.Tables.Add(dtSub)
					End If
				End If

				' Vraag document op
				If documentExporter IsNot Nothing Then
					Try
						documentExporter.LoadDocument(0, 1, verkoopDoc.Documentnummer)
						documentExporter.SetBackground()
						getLinkedDocument.DocumentType = EcDocumentTypes.DocumentTypes.Acrobat
						getLinkedDocument.DocumentAlleenLezen = True
						getLinkedDocument.DocumentNietVerwijderen = True
					Catch omex As OutOfMemoryException
						MsgBox(omex.Message)
					Catch ex As Exception
					End Try
				End If
			Case DboAutohistorieRow.Regelsoort.Eigen_document
				Dim doc As ExD_EigenDocument = getTypedXMLData(Of ExD_EigenDocument)(displayRow.xmlData)
				If doc Is Nothing Then
					Exit Function
				End If

				' Vraag document op
				Dim docr = DboDocumentenRow.GetDocument(connectionstring, displayRow.ID, doc.Documentnummer)
				' The document is found by this row's ID plus the number in the payload, the same
				' pair that addUpdateEigendocument writes. Its read-only and not-deletable flags
				' are taken from the stored document, not forced.
				If docr Is Nothing Then
					Exit Function
				End If

				getLinkedDocument.Document = docr.doc_Data
				getLinkedDocument.DocumentType = docr.DocumentType
				getLinkedDocument.DocumentAlleenLezen = docr.doc_AlleenLezen
				getLinkedDocument.DocumentNietVerwijderen = docr.doc_NietVerwijderen

			Case DboAutohistorieRow.Regelsoort.Factuur
				' Same queries and table layout as the car purchase and sale branches, with the
				' SQL written as plain multi-line strings instead of XML literals.
				Dim factuurDoc As ExD_WerkorderFactuurOfferte = getTypedXMLData(Of ExD_WerkorderFactuurOfferte)(displayRow.xmlData)
				If factuurDoc Is Nothing Then
					Exit Function
				End If

				' Vraag projectdata op
				Dim ctx As New ExtDbContext(connectionstring)

				Dim ecs As ExtSqlCommand = ExtSqlCommand.CreateWithParams("
SELECT        ohd_Aantal AS Aantal, ohd_Artikelnr AS Artikelnummer, ohd_Omschrijving AS Omschrijving, ohd_Nettoprijs AS Stuksprijs, ohd_RegelTotaal AS Totaal, ohd_Filiaalnr, ohd_Ordernr, ohd_UniqueID
FROM            OrderHistDetail
WHERE        (ohd_Faktuurnr = @p0)
ORDER BY ohd_Regelnr", factuurDoc.Documentnummer)

				getLinkedDocument.Data = CreateDataset(New List(Of DataTable) From {ctx.GetDataTable(ecs)})

				' indien er een ordernummer bekend is ook de subdata schermen vullen
				If getLinkedDocument.Data.Tables.Count > 0 AndAlso getLinkedDocument.Data.Tables(0).Rows.Count > 0 AndAlso CInt(getLinkedDocument.Data.Tables(0).Rows(0)("ohd_Ordernr")) > 0 Then
					ecs = ExtSqlCommand.CreateWithParams("
SELECT        ohds_Aantal AS Aantal, ohds_Artikelnr AS Artikelnummer, ohds_Omschrijving AS Omschrijving, ohds_Nettoprijs AS Stuksprijs, ohds_RegelTotaal AS Totaal, ohds_OrderDetailID
FROM            OrderHistDetailSub
WHERE        (ohds_Filiaalnr = @p0) AND (ohds_Ordernr = @p1)", getLinkedDocument.Data.Tables(0).Rows(0)("ohd_Filiaalnr"), getLinkedDocument.Data.Tables(0).Rows(0)("ohd_Ordernr"))
					Dim dtSub As DataTable = ctx.GetDataTable(ecs)
					If dtSub IsNot Nothing AndAlso dtSub.Rows.Count > 0 Then
						getLinkedDocument.Data.Tables.Add(dtSub)
					End If
				End If

				' Vraag document op
				If documentExporter IsNot Nothing Then
					Try
						' Unlike the purchase and sale branches, the branch number stored in the
						' invoice payload is passed to the exporter.
						documentExporter.LoadDocument(factuurDoc.Filiaalnummer, 1, factuurDoc.Documentnummer)
						documentExporter.SetBackground()
						getLinkedDocument.DocumentType = EcDocumentTypes.DocumentTypes.Acrobat
						getLinkedDocument.DocumentAlleenLezen = True
						getLinkedDocument.DocumentNietVerwijderen = True
					Catch omex As OutOfMemoryException
						MsgBox(omex.Message)
					Catch ex As Exception
					End Try
				End If

			Case DboAutohistorieRow.Regelsoort.RDW_APK_melding
				' en dit is: FormID
				Dim apk As ExD_RDWAPK = getTypedXMLData(Of ExD_RDWAPK)(displayRow.xmlData)
				If apk Is Nothing Then
					Exit Function
				End If

				' Vraag document op
				Dim docr = DboAPKFormRow.GetRecord(connectionstring, apk.LinkIdAPKFormulier)
				' The APK form is looked up by the GUID in the payload. When no form is found, no
				' document is set, but the answer fields are still returned.
				If docr IsNot Nothing Then
					getLinkedDocument.Document = docr.apkf_PDF
					' APKForms hebben nu alleen PDF als beschikbaar formaat (Januari 2019)
					getLinkedDocument.DocumentType = EcDocumentTypes.DocumentTypes.Acrobat
					getLinkedDocument.DocumentAlleenLezen = True
					getLinkedDocument.DocumentNietVerwijderen = True
				End If

				' Vraag antwoord velden op
				If apk.AntwoordVelden Is Nothing Then
					' Without answer fields the method returns with Data still Nothing, even if
					' the PDF was set above.
					Exit Function
				End If

				getLinkedDocument.Data = CreateDataset(New List(Of DataTable) From {PropertyList.PropertyListToDataTable(apk.AntwoordVelden)})

			Case DboAutohistorieRow.Regelsoort.RDW_WOK_status, DboAutohistorieRow.Regelsoort.RDW_raadplegen_voertuiggegevens, DboAutohistorieRow.Regelsoort.RDW_auto_demontage
				' These three types are read through the base class, because only the answer
				' fields are needed for the table; extra fields such as WOKstatus are ignored
				' here.
				Dim at As ExD_RDWTransactieAlgemeen = getTypedXMLData(Of ExD_RDWTransactieAlgemeen)(displayRow.xmlData)
				If at Is Nothing Then
					Exit Function
				End If

				' Vraag antwoord velden op
				If at.AntwoordVelden Is Nothing Then
					Exit Function
				End If

				getLinkedDocument.Data = CreateDataset(New List(Of DataTable) From {PropertyList.PropertyListToDataTable(at.AntwoordVelden)})

			Case DboAutohistorieRow.Regelsoort.RDW_tellerstand_registratie
				Dim at As ExD_RDWTellerstandRegistratie = getTypedXMLData(Of ExD_RDWTellerstandRegistratie)(displayRow.xmlData)
				If at Is Nothing Then
					Exit Function
				End If

				' Vraag antwoord velden op
				If at.AntwoordVelden Is Nothing Then
					Exit Function
				End If

				getLinkedDocument.Data = CreateDataset(New List(Of DataTable) From {PropertyList.PropertyListToDataTable(at.AntwoordVelden)})

			Case DboAutohistorieRow.Regelsoort.RDW_bedrijfsvoorraadbewijs, DboAutohistorieRow.Regelsoort.RDW_exportkentekenbewijs, DboAutohistorieRow.Regelsoort.RDW_kentekencard_overdrachtsverklaring, DboAutohistorieRow.Regelsoort.RDW_vrijwaringsbewijs
				' These four types carry both a stored document and answer fields. The document is
				' set first, so it is kept even when AntwoordVelden is Nothing.
				Dim at As ExD_RDWTransactieAlgemeenMetDocument = getTypedXMLData(Of ExD_RDWTransactieAlgemeenMetDocument)(displayRow.xmlData)
				If at Is Nothing Then
					Exit Function
				End If

				' Vraag document op
				Dim doc = DboDocumentenRow.GetDocument(connectionstring, displayRow.ID, at.Documentnummer)
				If doc IsNot Nothing Then
					getLinkedDocument.Document = doc.doc_Data
					getLinkedDocument.DocumentType = doc.DocumentType
					getLinkedDocument.DocumentAlleenLezen = doc.doc_AlleenLezen
					getLinkedDocument.DocumentNietVerwijderen = doc.doc_NietVerwijderen
				End If

				' Vraag antwoord velden op
				If at.AntwoordVelden Is Nothing Then
					Exit Function
				End If

				getLinkedDocument.Data = CreateDataset(New List(Of DataTable) From {PropertyList.PropertyListToDataTable(at.AntwoordVelden)})

			Case DboAutohistorieRow.Regelsoort.Bandenwissel
				' Tyre-change data is interpreted by the caller's function. Without a function,
				' Data stays Nothing.
				If xmlDataFunction IsNot Nothing Then
					getLinkedDocument.Data = xmlDataFunction(displayRow.SoortCode, displayRow.xmlData)
				End If

		End Select
	End Function

	''' <summary>
	''' Replaces the bytes of the document behind an Eigen_document row and saves that document
	''' record; other row types are ignored. GetCreateActiveRecord is called with False, where
	''' addUpdateEigendocument passes True, and nothing is saved when it returns no record. The
	''' history row itself is not changed.
	''' </summary>
	Public Shared Sub updateLinkedDocumentRow(connectionstring As String, displayRow As AutohistorieDisplayRow, data As Byte())
		If displayRow Is Nothing Then
			Exit Sub
		End If

		Select Case displayRow.SoortCode
			Case DboAutohistorieRow.Regelsoort.Eigen_document
				Dim culDoc As ExD_EigenDocument = getTypedXMLData(Of ExD_EigenDocument)(displayRow.xmlData)
				If culDoc Is Nothing Then
					Exit Sub
				End If

				Dim doc As DboDocumentenRow = DboDocumentenRow.GetCreateActiveRecord(connectionstring, displayRow.ID, culDoc.Documentnummer, False)
				If doc IsNot Nothing Then
					doc.doc_Data = data
					doc.UpdateActiveRecord()
				End If

		End Select
	End Sub

	''' <summary>
	''' Removes all history rows of the vehicle in one statement. Document rows are not deleted
	''' here; deleteAutohistorieRegel removes them for single Eigen_document rows.
	''' </summary>
	Public Shared Sub deleteAutohistorieKenteken(connectionstring As String, kentekenGuid As Guid)
		Dim ecs As ExtSqlCommand = New ExtSqlCommand("DELETE FROM Autohistorie WHERE ah_kentekenGuid = @kentekenGuid", False, connectionstring)
		ecs.AddSqlParameter("kentekenGuid", kentekenGuid)
		ecs.ExecuteNonQuery()
	End Sub

	Public Shared Sub deleteAutohistorieRegel(connectionstring As String, autohistorieId As Guid)
		' For an Eigen_document row, the documents linked to its ah_ID are deleted before the
		' history row. Other row types delete only the history row.
		Dim ar = DboAutohistorieRow.GetActiveRecord(connectionstring, autohistorieId)
		If ar IsNot Nothing Then
			If ar.ah_SoortAsEnum = DboAutohistorieRow.Regelsoort.Eigen_document Then
				' delete referenced documents
				DboDocumentenRow.DeleteDocumentsForLinkID(connectionstring, ar.ah_ID)
			End If
			' delete record
			DboAutohistorieRow.DeleteRecord(connectionstring, ar.ah_ID)
		End If
	End Sub

	''' <summary>
	''' Loads a history row and, if it has XML, deserializes it into dataXML as T. dataXML keeps the
	''' caller's value when the row or its XML is missing, and gets the default of T when
	''' deserialization fails. The row is returned either way, so the caller can change and save it.
	''' </summary>
	Public Shared Function getAutohistorieRecord(Of T)(connectionstring As String, id As Guid, ByRef dataXML As T) As DboAutohistorieRow
		Dim ahr As DboAutohistorieRow = DboAutohistorieRow.GetActiveRecord(connectionstring, id)
		If ahr IsNot Nothing AndAlso ahr.ah_DataXML IsNot Nothing Then
			dataXML = getTypedXMLData(Of T)(ahr.ah_DataXML)
		End If
		Return ahr
	End Function

	''' <summary>
	''' Returns the default of T, which is Nothing for the ExD_ classes, for Nothing XML and for any
	''' deserialization exception. The error text is discarded, so callers only see the Nothing.
	''' </summary>
	Public Shared Function getTypedXMLData(Of T)(xmlData As Xml.XmlDocument) As T
		getTypedXMLData = Nothing
		If xmlData IsNot Nothing Then
			Try
				Dim err As String = ""
				getTypedXMLData = DeserializeXML(Of T)(xmlData, err)
			Catch ex As Exception
			End Try
		End If
	End Function

	''' <summary>
	''' Creates or updates a user document together with its history row under id. The document
	''' record is saved first so that its doc_ID is known. That id is then written into the payload,
	''' and the history row is saved last. Returns True only when both saves succeed.
	''' </summary>
	Public Shared Function addUpdateEigendocument(connectionstring As String, id As Guid, kentekenGuid As Guid, bestandsnaam As String, categorie As Integer,
												  omschrijving As String, documentData As Byte()) As Boolean
		addUpdateEigendocument = False

		Dim ahr As DboAutohistorieRow = DboAutohistorieRow.GetCreateActiveRecord(connectionstring, id, True)
		If ahr IsNot Nothing Then

			' The old XML is kept to find the existing document, and the column is cleared so it
			' is rebuilt from the saved document. If anything fails before the final save, the
			' cleared value is never written to the database.
			Dim bestaandeXML = ahr.ah_DataXML
			' Schoon door gebruiker koppeling en de tellerstand die aan de hand daarvan bepaald wordt
			ahr.ah_DataXML = Nothing

			' Vul deze rij op met de gegevens, op basis van het factuur rij object
			ahr.ah_KentekenGUID = kentekenGuid			   ' unieke referentie info naar Kentekentabel
			ahr.ah_Omschrijving = omschrijving			   ' Individuele omschrijving van de gebruiker
			ahr.ah_OpslagDatum = Now					   ' Wordt bewust de datum vande opslag en NIET de documentdatum.
															  ' De user ziet deze datum niet. Dit haalt alles alleen maar zwaar
															  ' in de weg. 
			ahr.ah_SoortAsEnum = DboAutohistorieRow.Regelsoort.Eigen_document ' Hoort bij de documentdatum (ondervanging; zie hierboven)
			Dim tellerstand As Integer = DboKentekenRow.GetTellerstand(connectionstring, kentekenGuid)
			' A stored odometer of 0 or less is not copied, so the row keeps whatever
			' ah_Tellerstand it already had.
			If tellerstand > 0 Then ahr.ah_Tellerstand = tellerstand		   ' De tellerstand is niet afhankelijk van een antwoord uit de faktuur objekt
			ahr.ah_TellerstandOvergenomen = True			   ' Default; zie bij het overnemen van een eigen tellerstand

			Dim doc As DboDocumentenRow = Nothing
			Dim culDoc As ExD_EigenDocument = Nothing
			' A row that already has XML reuses its document number, and a row without XML gets a
			' new document record. If the old XML cannot be read, doc stays Nothing and the
			' function returns False without saving anything.
			If bestaandeXML IsNot Nothing Then
				Dim err As String = ""
				culDoc = DeserializeXML(Of ExD_EigenDocument)(bestaandeXML, err)
				If culDoc IsNot Nothing Then
					doc = DboDocumentenRow.GetCreateActiveRecord(connectionstring, ahr.ah_ID, culDoc.Documentnummer, True)
				End If
			Else
				doc = DboDocumentenRow.CreateActiveRecord(connectionstring, ahr.ah_ID)
			End If

			If doc IsNot Nothing Then
				If culDoc Is Nothing Then
					' doc_ID may not be assigned yet at this point; Documentnummer is set again
					' from doc_ID after the document save.
					culDoc = New ExD_EigenDocument With {.Documentnummer = doc.doc_ID}
				End If

				doc.doc_AlleenLezen = False
				doc.doc_Bestandsnaam = bestandsnaam
				doc.doc_Categorie = categorie
				doc.doc_Data = documentData
				' Path.GetExtension keeps the leading dot: brief.txt gives .txt, and a name
				' without an extension gives an empty string.
				doc.doc_Extentie = Path.GetExtension(bestandsnaam)
				doc.doc_HoofdDocument = True
				doc.doc_NietVerwijderen = False
				doc.doc_Omschrijving = omschrijving
				doc.doc_OpslagDatum = ahr.ah_OpslagDatum
				' If the document save fails, the history row is not saved and the function
				' returns False.
				If doc.UpdateActiveRecord Then
					' doc.doc_ID is nu gevuld
					culDoc.Documentnummer = doc.doc_ID
					ahr.ah_DataXML = MainLib.SerializeXMLtoDocument(culDoc)

					addUpdateEigendocument = ahr.UpdateActiveRecord()
				End If
			End If
		End If
	End Function

	''' <summary>
	''' Links an already stored document, by its id, to the vehicle history without creating a
	''' document row. An omitted linkID arrives as Guid.Empty, which equals Nothing, and is replaced
	''' by a new GUID. The record's DataSet is disposed at the end, whether or not the save
	''' succeeded.
	''' </summary>
	Public Shared Function addEigendocumentLink(connectionstring As String, kentekenGuid As Guid, documentId As Integer, omschrijving As String, Optional ByVal linkID As Guid = Nothing) As Boolean
		addEigendocumentLink = False

		If linkID = Nothing Then linkID = System.Guid.NewGuid()

		Dim ahr As DboAutohistorieRow = DboAutohistorieRow.GetCreateActiveRecord(connectionstring, linkID, True)
		If ahr IsNot Nothing Then

			' Vul deze rij op met de gegevens, op basis van het factuur rij object
			ahr.ah_KentekenGUID = kentekenGuid			   ' unieke referentie info naar Kentekentabel
			ahr.ah_Omschrijving = omschrijving			   ' Individuele omschrijving van de gebruiker
			ahr.ah_OpslagDatum = Now					   ' Wordt bewust de datum vande opslag en NIET de documentdatum.
			' De user ziet deze datum niet. Dit haalt alles alleen maar zwaar
			' in de weg. 
			ahr.ah_SoortAsEnum = DboAutohistorieRow.Regelsoort.Eigen_document ' Hoort bij de documentdatum (ondervanging; zie hierboven)
			Dim tellerstand As Integer = DboKentekenRow.GetTellerstand(connectionstring, kentekenGuid)
			If tellerstand > 0 Then ahr.ah_Tellerstand = tellerstand		   ' De tellerstand is niet afhankelijk van een antwoord uit de faktuur objekt
			ahr.ah_TellerstandOvergenomen = True			   ' Default; zie bij het overnemen van een eigen tellerstand
			' getLinkedDocument later looks the document up by this row's ID plus documentId, so
			' the document row must carry the same link id as this row.
			ahr.ah_DataXML = MainLib.SerializeXMLtoDocument(New ExD_EigenDocument With {.Documentnummer = documentId})

			addEigendocumentLink = ahr.UpdateActiveRecord
		End If

		If ahr IsNot Nothing AndAlso ahr.ActiveDataSet IsNot Nothing Then ahr.ActiveDataSet.Dispose()
	End Function

	''' <summary>
	''' Adds a work order row under a new record id. Like most add functions, it dates the row with
	''' the time of saving and copies the vehicle's current odometer when that is above 0, marking
	''' it as taken over.
	''' </summary>
	Public Shared Function addWerkorderLink(connectionstring As String, kentekenGuid As Guid, filiaalnr As Integer, werkordernr As Integer, werkorderDatum As DateTime, werkorderTotaalbedrag As Decimal, omschrijving As String) As Boolean
		addWerkorderLink = False

		Dim ahr As DboAutohistorieRow = DboAutohistorieRow.CreateActiveRecord(connectionstring)
		If ahr IsNot Nothing Then

			' Vul deze rij op met de gegevens, op basis van het factuur rij object
			ahr.ah_KentekenGUID = kentekenGuid			   ' unieke referentie info naar Kentekentabel
			ahr.ah_Omschrijving = omschrijving			   ' Individuele omschrijving van de gebruiker
			ahr.ah_OpslagDatum = Now					   ' Wordt bewust de datum vande opslag en NIET de documentdatum.
			' De user ziet deze datum niet. Dit haalt alles alleen maar zwaar
			' in de weg. 
			ahr.ah_SoortAsEnum = DboAutohistorieRow.Regelsoort.Werkorder ' Hoort bij de documentdatum (ondervanging; zie hierboven)
			Dim tellerstand As Integer = DboKentekenRow.GetTellerstand(connectionstring, kentekenGuid)
			If tellerstand > 0 Then ahr.ah_Tellerstand = tellerstand		   ' De tellerstand is niet afhankelijk van een antwoord uit de faktuur objekt
			ahr.ah_TellerstandOvergenomen = True			   ' Default; zie bij het overnemen van een eigen tellerstand

			ahr.ah_DataXML = MainLib.SerializeXMLtoDocument(New ExD_WerkorderFactuurOfferte With {.Filiaalnummer = filiaalnr, .Documentdatum = werkorderDatum, .Documentnummer = werkordernr, .TotaalBedrag = werkorderTotaalbedrag})

			addWerkorderLink = ahr.UpdateActiveRecord()
		End If

	End Function

	''' <summary>
	''' Unlike work order and quote rows, an invoice row is dated with the invoice date, so
	''' GetAutoHistorie filters and sorts it by that date. The branch number kept in the payload is
	''' used when the invoice document is loaded.
	''' </summary>
	Public Shared Function addFactuurLink(connectionstring As String, kentekenGuid As Guid, filiaalnr As Integer, factuurnr As Integer, factuurDatum As DateTime, factuurTotaalbedrag As Decimal, omschrijving As String) As Boolean
		addFactuurLink = False

		Dim ahr As DboAutohistorieRow = DboAutohistorieRow.CreateActiveRecord(connectionstring)
		If ahr IsNot Nothing Then

			ahr.ah_KentekenGUID = kentekenGuid			  ' unieke referentie info naar Kentekentabel
			ahr.ah_Omschrijving = omschrijving			   ' Individuele omschrijving van de gebruiker
			ahr.ah_OpslagDatum = factuurDatum			   ' Wordt bewust de ORDERdatum en NIET de tijdstip van opslag gebruikt
			ahr.ah_SoortAsEnum = DboAutohistorieRow.Regelsoort.Factuur ' Hoort bij de documentdatum (ondervanging; zie hierboven)
			Dim tellerstand As Integer = DboKentekenRow.GetTellerstand(connectionstring, kentekenGuid)
			If tellerstand > 0 Then ahr.ah_Tellerstand = tellerstand		   ' De tellerstand is niet afhankelijk van een antwoord uit de faktuur objekt
			ahr.ah_TellerstandOvergenomen = True			   ' Default; zie bij het overnemen van een eigen tellerstand

			ahr.ah_DataXML = MainLib.SerializeXMLtoDocument(New ExD_WerkorderFactuurOfferte With {.Filiaalnummer = filiaalnr, .Documentdatum = factuurDatum, .Documentnummer = factuurnr, .TotaalBedrag = factuurTotaalbedrag})

			addFactuurLink = ahr.UpdateActiveRecord()
		End If

	End Function

	''' <summary>
	''' Quote rows are dated with the time of saving; the quote date is kept only in the payload.
	''' </summary>
	Public Shared Function addOfferteLink(connectionstring As String, kentekenGuid As Guid, filiaalnr As Integer, offertenr As Integer, offerteDatum As DateTime, offerteTotaalbedrag As Decimal, omschrijving As String) As Boolean
		addOfferteLink = False

		' Idem factuur
		Dim ahr As DboAutohistorieRow = DboAutohistorieRow.CreateActiveRecord(connectionstring)
		If ahr IsNot Nothing Then

			ahr.ah_KentekenGUID = kentekenGuid			  ' unieke referentie info naar Kentekentabel
			ahr.ah_Omschrijving = omschrijving			   ' Individuele omschrijving van de gebruiker
			ahr.ah_OpslagDatum = Now					   ' Wordt NIET naar de documentdatum gezet, want anders wordt deze

			ahr.ah_SoortAsEnum = DboAutohistorieRow.Regelsoort.Offerte ' Hoort bij de documentdatum (ondervanging; zie hierboven)
			Dim tellerstand As Integer = DboKentekenRow.GetTellerstand(connectionstring, kentekenGuid)
			If tellerstand > 0 Then ahr.ah_Tellerstand = tellerstand		   ' De tellerstand is niet afhankelijk van een antwoord uit de faktuur objekt
			ahr.ah_TellerstandOvergenomen = True			   ' Default; zie bij het overnemen van een eigen tellerstand

			ahr.ah_DataXML = MainLib.SerializeXMLtoDocument(New ExD_WerkorderFactuurOfferte With {.Filiaalnummer = filiaalnr, .Documentdatum = offerteDatum, .Documentnummer = offertenr, .TotaalBedrag = offerteTotaalbedrag})

			addOfferteLink = ahr.UpdateActiveRecord()
		End If

	End Function

	''' <summary>
	''' Car sale rows are dated with the invoice date and store no branch number. getLinkedDocument
	''' reads their lines from OrderHistDetail by factuurnr.
	''' </summary>
	Public Shared Function addAutoVerkoopLink(connectionstring As String, kentekenGuid As Guid, factuurnr As Integer, factuurDatum As DateTime, factuurTotaalbedrag As Decimal, omschrijving As String) As Boolean
		addAutoVerkoopLink = False

		' Idem factuur, maar dan met andere waarden							   
		Dim ahr As DboAutohistorieRow = DboAutohistorieRow.CreateActiveRecord(connectionstring)
		If ahr IsNot Nothing Then

			ahr.ah_KentekenGUID = kentekenGuid			  ' unieke referentie info naar Kentekentabel
			ahr.ah_Omschrijving = omschrijving			   ' Individuele omschrijving van de gebruiker
			ahr.ah_OpslagDatum = factuurDatum			   ' Wordt bewust de ORDERdatum en NIET de tijdstip van opslag gebruikt
			ahr.ah_SoortAsEnum = DboAutohistorieRow.Regelsoort.Autoverkoop ' Hoort bij de documentdatum (ondervanging; zie hierboven)
			Dim tellerstand As Integer = DboKentekenRow.GetTellerstand(connectionstring, kentekenGuid)
			If tellerstand > 0 Then ahr.ah_Tellerstand = tellerstand		   ' De tellerstand is niet afhankelijk van een antwoord uit de faktuur objekt
			ahr.ah_TellerstandOvergenomen = True			   ' Default; zie bij het overnemen van een eigen tellerstand

			ahr.ah_DataXML = MainLib.SerializeXMLtoDocument(New ExD_AutoInkoopVerkoop With {.Documentdatum = factuurDatum, .Documentnummer = factuurnr, .TotaalBedrag = factuurTotaalbedrag})

			addAutoVerkoopLink = ahr.UpdateActiveRecord()
		End If

	End Function

	''' <summary>
	''' Same as addAutoVerkoopLink apart from the type code Autoinkoop; the stored amount is the
	''' purchase total.
	''' </summary>
	Public Shared Function addAutoInkoopLink(connectionstring As String, kentekenGuid As Guid, factuurnr As Integer, factuurDatum As DateTime, autoTotaalbedrag As Decimal, omschrijving As String) As Boolean
		addAutoInkoopLink = False

		' Idem factuur, maar dan met andere waarden							   
		Dim ahr As DboAutohistorieRow = DboAutohistorieRow.CreateActiveRecord(connectionstring)
		If ahr IsNot Nothing Then

			ahr.ah_KentekenGUID = kentekenGuid			  ' unieke referentie info naar Kentekentabel
			ahr.ah_Omschrijving = omschrijving			   ' Individuele omschrijving van de gebruiker
			ahr.ah_OpslagDatum = factuurDatum
			ahr.ah_SoortAsEnum = DboAutohistorieRow.Regelsoort.Autoinkoop ' Hoort bij de documentdatum (ondervanging; zie hierboven)
			Dim tellerstand As Integer = DboKentekenRow.GetTellerstand(connectionstring, kentekenGuid)
			If tellerstand > 0 Then ahr.ah_Tellerstand = tellerstand		   ' De tellerstand is niet afhankelijk van een antwoord uit de faktuur objekt
			ahr.ah_TellerstandOvergenomen = True			   ' Default; zie bij het overnemen van een eigen tellerstand

			ahr.ah_DataXML = MainLib.SerializeXMLtoDocument(New ExD_AutoInkoopVerkoop With {.Documentdatum = factuurDatum, .Documentnummer = factuurnr, .TotaalBedrag = autoTotaalbedrag})

			addAutoInkoopLink = ahr.UpdateActiveRecord()
		End If

	End Function

	''' <summary>
	''' The three change functions differ only in the type code they write; payload and description
	''' format are shared.
	''' </summary>
	Public Shared Function addWijzigingEigenaarLink(connectionstring As String, kentekenGuid As Guid, klantnrOud As Integer, klantnaamOud As String, klantnrNieuw As Integer, klantnaamNieuw As String, omschrijving As String) As Boolean
		addWijzigingEigenaarLink = False

		Dim ahr As DboAutohistorieRow = DboAutohistorieRow.CreateActiveRecord(connectionstring)
		If ahr IsNot Nothing Then

			' Vul deze rij op met de gegevens, op basis van het factuur rij object
			ahr.ah_KentekenGUID = kentekenGuid			   ' unieke referentie info naar Kentekentabel
			ahr.ah_Omschrijving = omschrijving			   ' Individuele omschrijving van de gebruiker
			ahr.ah_OpslagDatum = Now					   ' tijdstip van opslag
			ahr.ah_SoortAsEnum = DboAutohistorieRow.Regelsoort.Wijziging_eigenaar ' Hoort bij de documentdatum (ondervanging; zie hierboven)
			Dim tellerstand As Integer = DboKentekenRow.GetTellerstand(connectionstring, kentekenGuid)
			If tellerstand > 0 Then ahr.ah_Tellerstand = tellerstand		   ' De tellerstand is niet afhankelijk van een antwoord uit de faktuur objekt
			ahr.ah_TellerstandOvergenomen = True			   ' Default; zie bij het overnemen van een eigen tellerstand

			ahr.ah_DataXML = MainLib.SerializeXMLtoDocument(New ExD_WijzigingeigenaarBestuurderBedrijf With {.KlantnrOud = klantnrOud, .KlantnaamOud = klantnaamOud, .KlantnrNieuw = klantnrNieuw, .KlantnaamNieuw = klantnaamNieuw})

			addWijzigingEigenaarLink = ahr.UpdateActiveRecord()

		End If
	End Function

	''' <summary>
	''' Same as addWijzigingEigenaarLink with type code Wijziging_bestuurder.
	''' </summary>
	Public Shared Function addWijzigingBestuurderLink(connectionstring As String, kentekenGuid As Guid, klantnrOud As Integer, klantnaamOud As String, klantnrNieuw As Integer, klantnaamNieuw As String, omschrijving As String) As Boolean
		addWijzigingBestuurderLink = False

		Dim ahr As DboAutohistorieRow = DboAutohistorieRow.CreateActiveRecord(connectionstring)
		If ahr IsNot Nothing Then

			' Vul deze rij op met de gegevens, op basis van het factuur rij object
			ahr.ah_KentekenGUID = kentekenGuid			   ' unieke referentie info naar Kentekentabel
			ahr.ah_Omschrijving = omschrijving			   ' Individuele omschrijving van de gebruiker
			ahr.ah_OpslagDatum = Now					   ' tijdstip van opslag
			ahr.ah_SoortAsEnum = DboAutohistorieRow.Regelsoort.Wijziging_bestuurder ' Hoort bij de documentdatum (ondervanging; zie hierboven)
			Dim tellerstand As Integer = DboKentekenRow.GetTellerstand(connectionstring, kentekenGuid)
			If tellerstand > 0 Then ahr.ah_Tellerstand = tellerstand		   ' De tellerstand is niet afhankelijk van een antwoord uit de faktuur objekt
			ahr.ah_TellerstandOvergenomen = True			   ' Default; zie bij het overnemen van een eigen tellerstand

			ahr.ah_DataXML = MainLib.SerializeXMLtoDocument(New ExD_WijzigingeigenaarBestuurderBedrijf With {.KlantnrOud = klantnrOud, .KlantnaamOud = klantnaamOud, .KlantnrNieuw = klantnrNieuw, .KlantnaamNieuw = klantnaamNieuw})

			addWijzigingBestuurderLink = ahr.UpdateActiveRecord()

		End If
	End Function

	''' <summary>
	''' Same as addWijzigingEigenaarLink with type code Wijziging_bedrijf.
	''' </summary>
	Public Shared Function addWijzigingBedrijfLink(connectionstring As String, kentekenGuid As Guid, klantnrOud As Integer, klantnaamOud As String, klantnrNieuw As Integer, klantnaamNieuw As String, omschrijving As String) As Boolean
		addWijzigingBedrijfLink = False

		Dim ahr As DboAutohistorieRow = DboAutohistorieRow.CreateActiveRecord(connectionstring)
		If ahr IsNot Nothing Then

			' Vul deze rij op met de gegevens, op basis van het factuur rij object
			ahr.ah_KentekenGUID = kentekenGuid			   ' unieke referentie info naar Kentekentabel
			ahr.ah_Omschrijving = omschrijving			   ' Individuele omschrijving van de gebruiker
			ahr.ah_OpslagDatum = Now					   ' tijdstip van opslag
			ahr.ah_SoortAsEnum = DboAutohistorieRow.Regelsoort.Wijziging_bedrijf ' Hoort bij de documentdatum (ondervanging; zie hierboven)
			Dim tellerstand As Integer = DboKentekenRow.GetTellerstand(connectionstring, kentekenGuid)
			If tellerstand > 0 Then ahr.ah_Tellerstand = tellerstand		   ' De tellerstand is niet afhankelijk van een antwoord uit de faktuur objekt
			ahr.ah_TellerstandOvergenomen = True			   ' Default; zie bij het overnemen van een eigen tellerstand

			ahr.ah_DataXML = MainLib.SerializeXMLtoDocument(New ExD_WijzigingeigenaarBestuurderBedrijf With {.KlantnrOud = klantnrOud, .KlantnaamOud = klantnaamOud, .KlantnrNieuw = klantnrNieuw, .KlantnaamNieuw = klantnaamNieuw})

			addWijzigingBedrijfLink = ahr.UpdateActiveRecord()

		End If
	End Function

	''' <summary>
	''' The odometer passed in is stored both on the row and in the payload, with
	''' TellerstandOvergenomen False: it is the reading sent with the transaction, not a copy from
	''' the vehicle record. The remark is stored both as ah_Omschrijving and as OpmerkingRDW.
	''' </summary>
	Public Shared Function addRDWTellerstandLink(connectionstring As String, kentekenGuid As Guid, tellerstand As Integer, tellersoort As String, transactieDatum As Date, transactieCode As String,
												 AntwoordVelden As List(Of PropertyList), opmerking As String) As Boolean
		addRDWTellerstandLink = False

		Dim ahr As DboAutohistorieRow = DboAutohistorieRow.CreateActiveRecord(connectionstring)
		If ahr IsNot Nothing Then
			ahr.ah_KentekenGUID = kentekenGuid			' unieke referentie info naar Kentekentabel
			ahr.ah_Omschrijving = opmerking			   ' Individuele omschrijving van de gebruiker
			ahr.ah_OpslagDatum = Now					   ' tijdstip van opslag
			ahr.ah_SoortAsEnum = DboAutohistorieRow.Regelsoort.RDW_tellerstand_registratie ' Hoort bij de documentdatum (ondervanging; zie hierboven)
			ahr.ah_Tellerstand = tellerstand				   ' De tellerstand is niet afhankelijk van een antwoord uit de faktuur objekt
			ahr.ah_TellerstandOvergenomen = False

			ahr.ah_DataXML = MainLib.SerializeXMLtoDocument(New ExD_RDWTellerstandRegistratie With {.Tellersoort = tellersoort, .Tellerstand = tellerstand, .Transactiedatum = transactieDatum, .Transactienummer = transactieCode,
																							   .AntwoordVelden = AntwoordVelden, .OpmerkingRDW = opmerking})

			addRDWTellerstandLink = ahr.UpdateActiveRecord()
		End If
	End Function

	''' <summary>
	''' Stores the APK result with the given odometer and TellerstandOvergenomen False. An
	''' eindeQuarantaine left at its default makes Steekproef False when the row is read back.
	''' </summary>
	Public Shared Function addRDWAPKLink(connectionstring As String, kentekenGuid As Guid, tellerstand As Integer, tellersoort As String, transactieDatum As Date, transactieCode As String,
										 linkIdAPKFormulier As Guid, APKvervaldatum As Date, APKGoedgekeurd As Boolean, eindeQuarantaine As DateTime,
										 AntwoordVelden As List(Of PropertyList), opmerking As String) As Boolean
		addRDWAPKLink = False

		Dim ahr As DboAutohistorieRow = DboAutohistorieRow.CreateActiveRecord(connectionstring)
		If ahr IsNot Nothing Then
			ahr.ah_KentekenGUID = kentekenGuid			' unieke referentie info naar Kentekentabel
			ahr.ah_Omschrijving = opmerking			   ' Individuele omschrijving van de gebruiker
			ahr.ah_OpslagDatum = Now					   ' tijdstip van opslag
			ahr.ah_SoortAsEnum = DboAutohistorieRow.Regelsoort.RDW_APK_melding ' Hoort bij de documentdatum (ondervanging; zie hierboven)
			ahr.ah_Tellerstand = tellerstand				   ' De tellerstand is niet afhankelijk van een antwoord uit de faktuur objekt
			ahr.ah_TellerstandOvergenomen = False

			ahr.ah_DataXML = MainLib.SerializeXMLtoDocument(New ExD_RDWAPK With {.Tellersoort = tellersoort, .Tellerstand = tellerstand, .Transactiedatum = transactieDatum, .Transactienummer = transactieCode,
																				 .AntwoordVelden = AntwoordVelden, .LinkIdAPKFormulier = linkIdAPKFormulier, .APKGoedgekeurd = APKGoedgekeurd, .EindeQuarantaine = eindeQuarantaine, .APKVervalDatum = APKvervaldatum, .OpmerkingRDW = opmerking})

			addRDWAPKLink = ahr.UpdateActiveRecord()
		End If
	End Function

	''' <summary>
	''' No odometer is passed for a vehicle data query, so the vehicle's stored value is copied when
	''' above 0, as for the non-RDW rows.
	''' </summary>
	Public Shared Function addRDWRaadplegenvoertuiggegevensLink(connectionstring As String, kentekenGuid As Guid, transactieDatum As Date, transactieCode As String, AntwoordVelden As List(Of PropertyList), opmerking As String) As Boolean
		addRDWRaadplegenvoertuiggegevensLink = False

		Dim ahr As DboAutohistorieRow = DboAutohistorieRow.CreateActiveRecord(connectionstring)
		If ahr IsNot Nothing Then
			ahr.ah_KentekenGUID = kentekenGuid			  ' unieke referentie info naar Kentekentabel
			ahr.ah_Omschrijving = opmerking			   ' Individuele omschrijving van de gebruiker
			ahr.ah_OpslagDatum = Now					   ' tijdstip van opslag
			ahr.ah_SoortAsEnum = DboAutohistorieRow.Regelsoort.RDW_raadplegen_voertuiggegevens ' Hoort bij de documentdatum (ondervanging; zie hierboven)
			Dim tellerstand As Integer = DboKentekenRow.GetTellerstand(connectionstring, kentekenGuid)
			If tellerstand > 0 Then ahr.ah_Tellerstand = tellerstand		   ' De tellerstand is niet afhankelijk van een antwoord uit de faktuur objekt
			ahr.ah_TellerstandOvergenomen = True			   ' Default; zie bij het overnemen van een eigen tellerstand

			ahr.ah_DataXML = MainLib.SerializeXMLtoDocument(New ExD_RDWTransactieAlgemeen With {.Transactiedatum = transactieDatum, .Transactienummer = transactieCode, .AntwoordVelden = AntwoordVelden, .OpmerkingRDW = opmerking})

			addRDWRaadplegenvoertuiggegevensLink = ahr.UpdateActiveRecord()
		End If
	End Function

	''' <summary>
	''' The row is saved under the caller's linkID rather than a new id. getLinkedDocument finds the
	''' document by this row ID plus documentId, so the caller must store the document under the
	''' same link id.
	''' </summary>
	Public Shared Function addRDWBedrijfsvoorraadbewijsLink(connectionstring As String, kentekenGuid As Guid, transactieDatum As Date, transactieCode As String, AntwoordVelden As List(Of PropertyList),
															opmerking As String, documentId As Integer, linkID As Guid) As Boolean
		addRDWBedrijfsvoorraadbewijsLink = False

		Dim ahr As DboAutohistorieRow = DboAutohistorieRow.GetCreateActiveRecord(connectionstring, linkID, True)
		If ahr IsNot Nothing Then
			ahr.ah_KentekenGUID = kentekenGuid			 ' unieke referentie info naar Kentekentabel
			ahr.ah_Omschrijving = opmerking				' Individuele omschrijving van de gebruiker
			ahr.ah_OpslagDatum = Now					   ' tijdstip van opslag
			ahr.ah_SoortAsEnum = DboAutohistorieRow.Regelsoort.RDW_bedrijfsvoorraadbewijs ' Hoort bij de documentdatum (ondervanging; zie hierboven)
			Dim tellerstand As Integer = DboKentekenRow.GetTellerstand(connectionstring, kentekenGuid)
			If tellerstand > 0 Then ahr.ah_Tellerstand = tellerstand		   ' De tellerstand is niet afhankelijk van een antwoord uit de faktuur objekt
			ahr.ah_TellerstandOvergenomen = True			   ' Default; zie bij het overnemen van een eigen tellerstand

			ahr.ah_DataXML = MainLib.SerializeXMLtoDocument(New ExD_RDWTransactieAlgemeenMetDocument With {.Transactiedatum = transactieDatum, .Transactienummer = transactieCode, .AntwoordVelden = AntwoordVelden, .OpmerkingRDW = opmerking, .Documentnummer = documentId})

			addRDWBedrijfsvoorraadbewijsLink = ahr.UpdateActiveRecord()
		End If
	End Function

	''' <summary>
	''' Same as addRDWBedrijfsvoorraadbewijsLink with type code RDW_vrijwaringsbewijs.
	''' </summary>
	Public Shared Function addRDWVrijwaringsbewijsLink(connectionstring As String, kentekenGuid As Guid, transactieDatum As Date, transactieCode As String, AntwoordVelden As List(Of PropertyList),
													   opmerking As String, documentId As Integer, linkID As Guid) As Boolean
		addRDWVrijwaringsbewijsLink = False

		Dim ahr As DboAutohistorieRow = DboAutohistorieRow.GetCreateActiveRecord(connectionstring, linkID, True)
		If ahr IsNot Nothing Then
			ahr.ah_KentekenGUID = kentekenGuid			 ' unieke referentie info naar Kentekentabel
			ahr.ah_Omschrijving = opmerking				' Individuele omschrijving van de gebruiker
			ahr.ah_OpslagDatum = Now					   ' tijdstip van opslag
			ahr.ah_SoortAsEnum = DboAutohistorieRow.Regelsoort.RDW_vrijwaringsbewijs ' Hoort bij de documentdatum (ondervanging; zie hierboven)
			Dim tellerstand As Integer = DboKentekenRow.GetTellerstand(connectionstring, kentekenGuid)
			If tellerstand > 0 Then ahr.ah_Tellerstand = tellerstand		   ' De tellerstand is niet afhankelijk van een antwoord uit de faktuur objekt
			ahr.ah_TellerstandOvergenomen = True			   ' Default; zie bij het overnemen van een eigen tellerstand

			ahr.ah_DataXML = MainLib.SerializeXMLtoDocument(New ExD_RDWTransactieAlgemeenMetDocument With {.Transactiedatum = transactieDatum, .Transactienummer = transactieCode, .AntwoordVelden = AntwoordVelden, .OpmerkingRDW = opmerking, .Documentnummer = documentId})

			addRDWVrijwaringsbewijsLink = ahr.UpdateActiveRecord()
		End If
	End Function

	''' <summary>
	''' Same as addRDWBedrijfsvoorraadbewijsLink with type code RDW_exportkentekenbewijs.
	''' </summary>
	Public Shared Function addRDWExportkentekenbewijsLink(connectionstring As String, kentekenGuid As Guid, transactieDatum As Date, transactieCode As String, AntwoordVelden As List(Of PropertyList),
													  opmerking As String, documentId As Integer, linkID As Guid) As Boolean
		addRDWExportkentekenbewijsLink = False

		Dim ahr As DboAutohistorieRow = DboAutohistorieRow.GetCreateActiveRecord(connectionstring, linkID, True)
		If ahr IsNot Nothing Then
			ahr.ah_KentekenGUID = kentekenGuid			 ' unieke referentie info naar Kentekentabel
			ahr.ah_Omschrijving = opmerking				' Individuele omschrijving van de gebruiker
			ahr.ah_OpslagDatum = Now					   ' tijdstip van opslag
			ahr.ah_SoortAsEnum = DboAutohistorieRow.Regelsoort.RDW_exportkentekenbewijs ' Hoort bij de documentdatum (ondervanging; zie hierboven)
			Dim tellerstand As Integer = DboKentekenRow.GetTellerstand(connectionstring, kentekenGuid)
			If tellerstand > 0 Then ahr.ah_Tellerstand = tellerstand		   ' De tellerstand is niet afhankelijk van een antwoord uit de faktuur objekt
			ahr.ah_TellerstandOvergenomen = True			   ' Default; zie bij het overnemen van een eigen tellerstand

			ahr.ah_DataXML = MainLib.SerializeXMLtoDocument(New ExD_RDWTransactieAlgemeenMetDocument With {.Transactiedatum = transactieDatum, .Transactienummer = transactieCode, .AntwoordVelden = AntwoordVelden, .OpmerkingRDW = opmerking, .Documentnummer = documentId})

			addRDWExportkentekenbewijsLink = ahr.UpdateActiveRecord()
		End If

	End Function

	''' <summary>
	''' Same as addRDWBedrijfsvoorraadbewijsLink with type code
	''' RDW_kentekencard_overdrachtsverklaring.
	''' </summary>
	Public Shared Function addRDWKentekencardOverdrachtsverklaringLink(connectionstring As String, kentekenGuid As Guid, transactieDatum As Date, transactieCode As String, AntwoordVelden As List(Of PropertyList),
															opmerking As String, documentId As Integer, linkID As Guid) As Boolean
		addRDWKentekencardOverdrachtsverklaringLink = False

		Dim ahr As DboAutohistorieRow = DboAutohistorieRow.GetCreateActiveRecord(connectionstring, linkID, True)
		If ahr IsNot Nothing Then
			ahr.ah_KentekenGUID = kentekenGuid			 ' unieke referentie info naar Kentekentabel
			ahr.ah_Omschrijving = opmerking				' Individuele omschrijving van de gebruiker
			ahr.ah_OpslagDatum = Now					   ' tijdstip van opslag
			ahr.ah_SoortAsEnum = DboAutohistorieRow.Regelsoort.RDW_kentekencard_overdrachtsverklaring ' Hoort bij de documentdatum (ondervanging; zie hierboven)
			Dim tellerstand As Integer = DboKentekenRow.GetTellerstand(connectionstring, kentekenGuid)
			If tellerstand > 0 Then ahr.ah_Tellerstand = tellerstand		   ' De tellerstand is niet afhankelijk van een antwoord uit de faktuur objekt
			ahr.ah_TellerstandOvergenomen = True			   ' Default; zie bij het overnemen van een eigen tellerstand

			ahr.ah_DataXML = MainLib.SerializeXMLtoDocument(New ExD_RDWTransactieAlgemeenMetDocument With {.Transactiedatum = transactieDatum, .Transactienummer = transactieCode, .AntwoordVelden = AntwoordVelden, .OpmerkingRDW = opmerking, .Documentnummer = documentId})

			addRDWKentekencardOverdrachtsverklaringLink = ahr.UpdateActiveRecord()
		End If

	End Function

	''' <summary>
	''' The WOK status string is kept in the payload, and createOmschrijvingBySoort shows it after
	''' the type name.
	''' </summary>
	Public Shared Function addRDWWokStatusLink(connectionstring As String, kentekenGuid As Guid, transactieDatum As Date, transactieCode As String, AntwoordVelden As List(Of PropertyList), opmerking As String, wokStatus As String) As Boolean
		addRDWWokStatusLink = False

		Dim ahr As DboAutohistorieRow = DboAutohistorieRow.CreateActiveRecord(connectionstring)
		If ahr IsNot Nothing Then
			ahr.ah_KentekenGUID = kentekenGuid			' unieke referentie info naar Kentekentabel
			ahr.ah_Omschrijving = opmerking				' Individuele omschrijving van de gebruiker
			ahr.ah_OpslagDatum = Now					   ' tijdstip van opslag
			ahr.ah_SoortAsEnum = DboAutohistorieRow.Regelsoort.RDW_WOK_status ' Hoort bij de documentdatum (ondervanging; zie hierboven)
			Dim tellerstand As Integer = DboKentekenRow.GetTellerstand(connectionstring, kentekenGuid)
			If tellerstand > 0 Then ahr.ah_Tellerstand = tellerstand		   ' De tellerstand is niet afhankelijk van een antwoord uit de faktuur objekt
			ahr.ah_TellerstandOvergenomen = True			   ' Default; zie bij het overnemen van een eigen tellerstand

			ahr.ah_DataXML = MainLib.SerializeXMLtoDocument(New ExD_RDWWOKstatus With {.Transactiedatum = transactieDatum, .Transactienummer = transactieCode, .AntwoordVelden = AntwoordVelden, .OpmerkingRDW = opmerking, .WOKstatus = wokStatus})

			addRDWWokStatusLink = ahr.UpdateActiveRecord()
		End If
	End Function

	''' <summary>
	''' Stores the given odometer with TellerstandOvergenomen False, like the odometer and APK rows.
	''' The payload is the base transaction class, so tellersoort is not part of the stored XML.
	''' </summary>
	Public Shared Function addRDWAutoDemontageLink(connectionstring As String, kentekenGuid As Guid, tellerstand As Integer, tellersoort As String, transactieDatum As Date, transactieCode As String, AntwoordVelden As List(Of PropertyList), opmerking As String) As Boolean
		addRDWAutoDemontageLink = False

		Dim ahr As DboAutohistorieRow = DboAutohistorieRow.CreateActiveRecord(connectionstring)
		If ahr IsNot Nothing Then
			ahr.ah_KentekenGUID = kentekenGuid			' unieke referentie info naar Kentekentabel
			ahr.ah_Omschrijving = opmerking				' Individuele omschrijving van de gebruiker
			ahr.ah_OpslagDatum = Now					   ' tijdstip van opslag
			ahr.ah_SoortAsEnum = DboAutohistorieRow.Regelsoort.RDW_auto_demontage ' Hoort bij de documentdatum (ondervanging; zie hierboven)
			ahr.ah_Tellerstand = tellerstand				   ' De tellerstand is niet afhankelijk van een antwoord uit de faktuur objekt
			ahr.ah_TellerstandOvergenomen = False


			ahr.ah_DataXML = MainLib.SerializeXMLtoDocument(New ExD_RDWTransactieAlgemeen With {.Transactiedatum = transactieDatum, .Transactienummer = transactieCode, .AntwoordVelden = AntwoordVelden, .OpmerkingRDW = opmerking})

			addRDWAutoDemontageLink = ahr.UpdateActiveRecord()
		End If
	End Function

	''' <summary>
	''' Builds a row's display text: the type name, a detail from the payload, and the user's
	''' description in parentheses. If the payload cannot be read, the type name appears without a
	''' detail. For types without a case here, the user's text replaces the type name when present,
	''' so those rows show one or the other, never both.
	''' </summary>
	Private Shared Function createOmschrijvingBySoort(connectionstring As String, filiaalnr As Integer, omschrijving As String, xmlData As Xml.XmlDocument, soortcode As DboAutohistorieRow.Regelsoort, soortOmschrijving As String) As String
		createOmschrijvingBySoort = ""
		Select Case soortcode
			Case DboAutohistorieRow.Regelsoort.Autoverkoop, DboAutohistorieRow.Regelsoort.Autoinkoop
				Dim culDoc As ExD_AutoInkoopVerkoop = Nothing
				Try
					Dim err As String = ""
					culDoc = DeserializeXML(Of ExD_AutoInkoopVerkoop)(xmlData, err)
				Catch
				End Try

				If culDoc IsNot Nothing Then
					' Example: Autoverkoop: 1234 (user text), or just Autoverkoop: 1234 when the
					' user gave no description.
					createOmschrijvingBySoort = soortOmschrijving & ": " & culDoc.Documentnummer.ToString
				Else
					createOmschrijvingBySoort = soortOmschrijving
				End If

				If Not String.IsNullOrEmpty(omschrijving) Then
					createOmschrijvingBySoort &= " (" & omschrijving & ")"
				End If

			Case DboAutohistorieRow.Regelsoort.Werkorder, DboAutohistorieRow.Regelsoort.Factuur, DboAutohistorieRow.Regelsoort.Offerte
				Dim culDoc As ExD_WerkorderFactuurOfferte = Nothing
				Try
					Dim err As String = ""
					culDoc = DeserializeXML(Of ExD_WerkorderFactuurOfferte)(xmlData, err)
				Catch
				End Try

				If culDoc IsNot Nothing Then
					createOmschrijvingBySoort = soortOmschrijving & ": " & culDoc.Documentnummer.ToString
					' For invoices, the header is read with the caller's filiaalnr. It adds the
					' work order number when above 0 and the seller name when present, then a
					' marker if the invoice has internal lines. Example: Factuur: 1234 -
					' Werkorder: 56 - Medewerker: <seller> (intern/garantie/coulance) (remark).
					If soortcode = DboAutohistorieRow.Regelsoort.Factuur Then
						Dim ohh As DboOrderHistHeaderRow = DboOrderHistHeaderRow.GetOrderHistHeader(connectionstring, filiaalnr, culDoc.Documentnummer)
						If ohh IsNot Nothing Then
							If ohh.ohh_Ordernr > 0 Then
								createOmschrijvingBySoort &= " - Werkorder: " & ohh.ohh_Ordernr.ToString
							End If
							If Not String.IsNullOrEmpty(ohh.ohh_Verkopernaam) Then
								createOmschrijvingBySoort &= " - Medewerker: " & ohh.ohh_Verkopernaam
							End If
						End If
						If DboOrderHistHeaderRow.HasFactuurInterneRegels(connectionstring, culDoc.Documentnummer, filiaalnr) Then
							createOmschrijvingBySoort &= " (intern/garantie/coulance)"
						End If
					End If
				Else
					createOmschrijvingBySoort = soortOmschrijving
				End If

				If Not String.IsNullOrEmpty(omschrijving) Then
					createOmschrijvingBySoort &= " (" & omschrijving & ")"
				End If

			Case DboAutohistorieRow.Regelsoort.RDW_WOK_status
				Dim culDoc As ExD_RDWWOKstatus = Nothing
				Try
					Dim err As String = ""
					culDoc = DeserializeXML(Of ExD_RDWWOKstatus)(xmlData, err)
				Catch
				End Try

				If culDoc IsNot Nothing Then
					createOmschrijvingBySoort = soortOmschrijving & ": " & culDoc.WOKstatus
				Else
					createOmschrijvingBySoort = soortOmschrijving
				End If

				If Not String.IsNullOrEmpty(omschrijving) Then
					createOmschrijvingBySoort &= " (" & omschrijving & ")"
				End If

			Case DboAutohistorieRow.Regelsoort.Wijziging_eigenaar, DboAutohistorieRow.Regelsoort.Wijziging_bestuurder, DboAutohistorieRow.Regelsoort.Wijziging_bedrijf
				Dim culDoc As ExD_WijzigingeigenaarBestuurderBedrijf = Nothing
				Try
					Dim err As String = ""
					culDoc = DeserializeXML(Of ExD_WijzigingeigenaarBestuurderBedrijf)(xmlData, err)
				Catch
				End Try

				If culDoc IsNot Nothing Then
					' Example: Wijziging eigenaar: NewName(20) was OldName(10); there is no space
					' before each opening parenthesis.
					createOmschrijvingBySoort = soortOmschrijving & ": " & culDoc.KlantnaamNieuw & "(" & culDoc.KlantnrNieuw.ToString & ") was " & culDoc.KlantnaamOud & "(" & culDoc.KlantnrOud.ToString & ")"
				Else
					createOmschrijvingBySoort = soortOmschrijving
				End If

				If Not String.IsNullOrEmpty(omschrijving) Then
					createOmschrijvingBySoort &= " (" & omschrijving & ")"
				End If

			Case DboAutohistorieRow.Regelsoort.RDW_tellerstand_registratie
				Dim culDoc As ExD_RDWTellerstandRegistratie = Nothing
				Try
					Dim err As String = ""
					culDoc = DeserializeXML(Of ExD_RDWTellerstandRegistratie)(xmlData, err)
				Catch
				End Try

				If culDoc IsNot Nothing Then
					createOmschrijvingBySoort = soortOmschrijving & ": " & culDoc.Tellerstand.ToString
				Else
					createOmschrijvingBySoort = soortOmschrijving
				End If

				If Not String.IsNullOrEmpty(omschrijving) Then
					createOmschrijvingBySoort &= " (" & omschrijving & ")"
				End If

			Case DboAutohistorieRow.Regelsoort.RDW_APK_melding
				Dim culDoc As ExD_RDWAPK = Nothing
				Try
					Dim err As String = ""
					culDoc = DeserializeXML(Of ExD_RDWAPK)(xmlData, err)
				Catch
				End Try

				If culDoc IsNot Nothing Then
					createOmschrijvingBySoort = soortOmschrijving & ": "
					' Example: RDW APK melding: Afkeur - Steekproef tot 14:30. Only the time of
					' day of the end of quarantine is shown.
					If culDoc.APKGoedgekeurd Then
						createOmschrijvingBySoort &= "Goedkeur"
					Else
						createOmschrijvingBySoort &= "Afkeur"
					End If
					If culDoc.Steekproef Then
						createOmschrijvingBySoort &= " - Steekproef tot " & culDoc.EindeQuarantaine.ToString("HH:mm")
					End If
				Else
					createOmschrijvingBySoort = soortOmschrijving
				End If

				If Not String.IsNullOrEmpty(omschrijving) Then
					createOmschrijvingBySoort &= " (" & omschrijving & ")"
				End If

			Case Else
				If String.IsNullOrEmpty(omschrijving) Then
					createOmschrijvingBySoort = soortOmschrijving
				Else
					createOmschrijvingBySoort = omschrijving
				End If

		End Select
	End Function
#End Region

#Region "Categorieen"
	''' <summary>
	''' Joins the codes with commas for an SQL IN list: {3,5,7} gives 3,5,7, after Substring cuts
	''' the trailing comma added by the loop. The values are written into the SQL text, not passed
	''' as parameters. Nothing or an empty array gives an empty string, which GetAutoHistorie never
	''' uses because IN () is not valid SQL.
	''' </summary>
	Private Shared Function CategorieenToString(categorieen As Integer()) As String

		CategorieenToString = ""
		If categorieen IsNot Nothing AndAlso categorieen.Length > 0 Then

			For Each cat In categorieen
				CategorieenToString = CategorieenToString & cat.ToString & ","
			Next

			CategorieenToString = CategorieenToString.Substring(0, CategorieenToString.Length - 1)
		End If

	End Function
#End Region

#Region "Exporteren naar tekst"
	''' <summary>
	''' Appends a numeric field right-aligned in 10 columns with two decimals in the current
	''' culture, e.g. 12.5 becomes five spaces then 12.50. A null field still takes 10 blank
	''' columns, so later columns stay aligned. CDec throws if the field is not numeric.
	''' </summary>
	Private Shared Sub ExportGetal(sb As StringBuilder, dr As DataRow, veldnaam As String)
		Dim waarde As Decimal = Nothing
		Dim waardeAlsTekst As String = ""

		If dr.IsNull(veldnaam) Then
			sb.Append(String.Format("{0,10}", ""))
			Exit Sub
		Else
			waarde = CDec(dr(veldnaam))
			waardeAlsTekst = String.Format("{0:f2}", waarde)
			sb.Append(String.Format("{0,10}", waardeAlsTekst))
		End If
	End Sub
	''' <summary>
	''' A null field is written as an empty line, so each call still ends the output line.
	''' </summary>
	Private Shared Sub ExportText(sb As StringBuilder, dr As DataRow, veldnaam As String, startPositie As Integer, Optional maxlengte As Integer = 80)
		If dr.IsNull(veldnaam) Then
			ExportText(sb, "", startPositie, maxlengte)
			Exit Sub
		End If

		ExportText(sb, CStr(dr(veldnaam)), startPositie, maxlengte)
	End Sub
	''' <summary>
	''' Writes tekst followed by a line break. Text that fits in maxlengte is written as is. Longer
	''' text is word-wrapped, and each line after the first is indented by startPositie spaces so it
	''' lines up under the first, which follows a label the caller already wrote. With 40 and 40 the
	''' output stays within 80 columns, apart from single words longer than 40.
	''' </summary>
	Private Shared Sub ExportText(sb As StringBuilder, tekst As String, startPositie As Integer, Optional maxlengte As Integer = 80)
		If tekst.Length <= maxlengte Then
			sb.AppendLine(tekst)
			Exit Sub
		End If

		Dim mtextLines As List(Of String) = GetMultilineText(tekst, maxlengte)
		For i As Integer = 0 To mtextLines.Count - 1
			If i > 0 Then sb.Append(New String(" "c, startPositie))

			sb.AppendLine(mtextLines(i))
		Next
	End Sub
	''' <summary>
	''' Greedy word wrap on single spaces. Trace for aaa bbb ccc with maxlengte 7: aaa gives length
	''' 3; bbb gives 3+1+3=7, not over 7, so the line is aaa bbb; ccc gives 11, so aaa bbb is
	''' emitted and ccc starts a new line, which the end adds. A double space yields an empty word,
	''' which keeps one extra space.
	''' </summary>
	Private Shared Function GetMultilineText(tekst As String, maxlengte As Integer) As List(Of String)
		GetMultilineText = New List(Of String)

		Dim lijnTekst As String = ""

		Dim woorden() = tekst.Split(" "c)
		Dim lengte As Integer = 0
		Dim eerste As Boolean = True
		For Each w As String In woorden
			' len2 is the line length if w were appended, counting a separating space except
			' before the first word.
			Dim len2 = lengte + If(eerste, 0, 1) + w.Length
			' The first word is always taken, even when longer than maxlengte, and a word that
			' does not fit starts a new line without being split, so a line can exceed the limit.
			If len2 > maxlengte AndAlso Not eerste Then
				GetMultilineText.Add(lijnTekst)
				lijnTekst = w
				lengte = w.Length
			Else
				lijnTekst &= If(eerste, "", " ") & w
				lengte = len2
			End If

			eerste = False
		Next
		' Adds the last, partly filled line; it is empty only when every word was empty.
		If lijnTekst.Length > 0 Then
			GetMultilineText.Add(lijnTekst)
		End If

	End Function

	''' <summary>
	''' Renders the history rows as an 80-column text report: a framed title with the current time,
	''' the vehicle's main data, then one block per row with a text form. Invoices come from
	''' OrderHistHeader and OrderHistDetail through the session. Car purchase, sale and RDW rows go
	''' through getLinkedDocument, which also loads documents into documentExporter. Tyre changes
	''' use xmlDataFunction and RTF documents use rtfDataToPlaintextDecoder. Other row types, and
	''' rows with unreadable or empty data, are left out.
	''' </summary>
	Public Shared Function ExportToText(connectionString As String, documentExporter As IDocumentExporter, kentekenGuid As Guid, historieRegels As List(Of AutohistorieDisplayRow), xmlDataFunction As Func(Of DboAutohistorieRow.Regelsoort, Xml.XmlDocument, DataSet), rtfDataToPlaintextDecoder As Func(Of String, String)) As String
		Using ctx As IDbSession = New SqlSessionFactory(connectionString).OpenSession()
			Dim sb As StringBuilder = New StringBuilder

			sb.AppendLine(New String("="c, 80))

			Dim s As String = String.Format("Autohistorie - per {0:dd-MM-yyyy HH:mm}", Now)

			' Centers the title in 78 columns between the = borders. The title is 19 characters
			' plus a 16-character timestamp, 35 in all. (78-35)/2 = 21.5, which CInt rounds to
			' even, giving 22. The title plus 22 spaces is 57 characters, padded with 21 more
			' spaces to 78, so the framed line is 80 wide.
			s = New String(" "c, CInt((78 - s.Length) / 2)) & s
			s &= New String(" "c, 78 - s.Length)

			sb.AppendLine(String.Format("={0}=", s))
			sb.AppendLine(New String("="c, 80))
			sb.AppendLine()

			' Without a vehicle record the vehicle block is skipped and the report goes straight
			' to the rows.
			Dim kentekenRow As DboKentekenRow = DboKentekenRow.GetKenteken(connectionString, kentekenGuid)
			If kentekenRow IsNot Nothing Then
				sb.AppendLine(String.Format("Kenteken       : {0}", Common.KentekenFunctions.Format(kentekenRow.ken_Kenteken)))
				sb.AppendLine(String.Format("Merk           : {0}", kentekenRow.ken_Automerk))
				sb.AppendLine(String.Format("Type           : {0}", kentekenRow.ken_Autotype))
				sb.AppendLine(String.Format("Chassisnummer  : {0}", kentekenRow.ken_Chasisnr))
				sb.AppendLine(String.Format("APK vervaldatum: {0:dd-MM-yyyy}", kentekenRow.ken_DatumAPK))
				sb.AppendLine(String.Format("Tellerstand    : {0}", kentekenRow.ken_Tellerstand))
				sb.AppendLine()
			End If

			' Rows are printed in list order; a list from GetAutoHistorie is newest first.
			For Each ahRow As AutohistorieDisplayRow In historieRegels
				Select Case ahRow.SoortCode
					Case DboAutohistorieRow.Regelsoort.Factuur
						Dim xmlDoc As ExD_WerkorderFactuurOfferte = getTypedXMLData(Of ExD_WerkorderFactuurOfferte)(ahRow.xmlData)
						If xmlDoc IsNot Nothing Then
							Dim faktuurnr As Integer = xmlDoc.Documentnummer
							sb.AppendLine(New String("-"c, 80))
							' Factuur
							Dim drOhh As DataRow = ctx.GetFirstDataRow("SELECT * FROM OrderHistHeader WHERE ohh_Faktuurnr = @p0", faktuurnr)
							' The header is looked up by invoice number alone; when it is missing
							' only the number is printed. The assignments below convert
							' implicitly, so a null in any read column except the checked
							' ohh_Ordernr throws.
							If drOhh IsNot Nothing Then
								Dim factuurdatum As Date = drOhh("ohh_Faktuurdatum")
								Dim kmstand As Integer = drOhh("ohh_Kilometerstand")
								Dim werkordernr As Integer = 0
								If Not drOhh.IsNull("ohh_Ordernr") Then
									werkordernr = drOhh("ohh_Ordernr")
								End If
								Dim monteurnr As Integer = drOhh("ohh_Verkopernr")
								Dim monteurnaam As String = drOhh("ohh_Verkopernaam")
								Dim isoCode As String = drOhh("ohh_ISOCode")

								sb.AppendLine(String.Format("{0:dd-MM-yyyy} - Factuur", factuurdatum))
								sb.AppendLine(String.Format("Factuurnummer: {0}", faktuurnr))
								sb.AppendLine(String.Format("Tellerstand:   {0}", kmstand))
								' A seller number of 0 leaves out the mechanic after the order
								' number.
								If monteurnr = 0 Then
									sb.AppendLine(String.Format("Ordernr:       {0}", werkordernr))
								Else
									sb.AppendLine(String.Format("Ordernr:       {0}, monteurnr: {1} {2}", werkordernr, monteurnr, monteurnaam))
								End If
								' The currency is printed only for codes other than eur, compared
								' case-insensitively.
								If Not String.IsNullOrEmpty(isoCode) AndAlso isoCode.ToLower <> "eur" Then
									sb.AppendLine(String.Format("De bedragen van deze factuur zijn in: {0}", isoCode))
								End If
							Else
								sb.AppendLine(String.Format("Factuurnummer: {0}", faktuurnr))
							End If
							sb.AppendLine()
							Dim dt As DataTable = ctx.GetDataTable("SELECT * FROM OrderHistDetail WHERE ohd_Faktuurnr = @p0", faktuurnr)
							For Each dr As DataRow In dt.Rows
								Dim regelnr As Integer = dr("ohd_Regelnr")
								Dim artikelnr As String = dr("ohd_Artikelnr")
								' VerdeelTekst splits the description to the 30-column width. More
								' than one piece gives one output line per piece; a count of 0
								' prints a blank description column in the Else below.
								Dim omschrijving As List(Of String) = Common.StringFunctions.VerdeelTekst(CStr(dr("ohd_Omschrijving")), 30, vbCrLf)
								If artikelnr.Length > 16 Then artikelnr = artikelnr.Substring(0, 16)
								' Line layout: line number 2, space, article 16, space,
								' description 30, then three 10-wide amounts, 80 columns in all.
								' Continuation lines leave the number and article columns blank
								' and carry no amounts.
								If omschrijving.Count > 1 Then
									Dim i As Integer = 1
									For Each os In omschrijving
										If i = 1 Then
											sb.Append(String.Format("{0,-2}", regelnr))
											sb.Append(" ")
											sb.Append(String.Format("{0,-16}", artikelnr))
											sb.Append(" ")
										Else
											sb.Append(String.Format("{0,2}", ""))
											sb.Append(" ")
											sb.Append(String.Format("{0,16}", ""))
											sb.Append(" ")
										End If

										sb.Append(String.Format("{0,-30}", os))
										If i = 1 Then
											ExportGetal(sb, dr, "ohd_Nettoprijs")
											ExportGetal(sb, dr, "ohd_Aantal")
											ExportGetal(sb, dr, "ohd_RegelTotaal")
										Else
											sb.Append(String.Format("{0,20}", ""))
										End If
										sb.AppendLine()
										i += 1
									Next
								Else
									sb.Append(String.Format("{0,-2}", regelnr))
									sb.Append(" ")
									sb.Append(String.Format("{0,-16}", artikelnr))
									sb.Append(" ")
									If omschrijving.Count = 1 Then
										sb.Append(String.Format("{0,-30}", omschrijving(0)))
									Else
										sb.Append(String.Format("{0,-30}", ""))
									End If
									ExportGetal(sb, dr, "ohd_Nettoprijs")
									ExportGetal(sb, dr, "ohd_Aantal")
									ExportGetal(sb, dr, "ohd_RegelTotaal")
									sb.AppendLine()
								End If
							Next
							sb.AppendLine(New String("-"c, 80))
							sb.AppendLine()
						End If
					Case DboAutohistorieRow.Regelsoort.Autoinkoop, DboAutohistorieRow.Regelsoort.Autoverkoop
						Dim xmlDoc As ExD_AutoInkoopVerkoop = getTypedXMLData(Of ExD_AutoInkoopVerkoop)(ahRow.xmlData)
						If xmlDoc IsNot Nothing Then

							Dim linkDoc As LinkedData = getLinkedDocument(connectionString, ahRow, documentExporter, xmlDataFunction)
							' A purchase or sale block is printed only when table 0 of the linked
							' data has rows. Lines are numbered from 1 here instead of using
							' stored line numbers, and the columns are read by the aliases in
							' getLinkedDocument's query.
							If linkDoc?.Data IsNot Nothing AndAlso linkDoc.Data.Tables.Count > 0 AndAlso linkDoc.Data.Tables(0).Rows.Count > 0 Then
								sb.AppendLine(New String("-"c, 80))
								If ahRow.SoortCode = DboAutohistorieRow.Regelsoort.Autoverkoop Then
									sb.AppendLine(String.Format("{0:dd-MM-yyyy} - Auto verkocht", xmlDoc.Documentdatum))
								Else
									sb.AppendLine(String.Format("{0:dd-MM-yyyy} - Auto ingekocht", xmlDoc.Documentdatum))
								End If
								sb.AppendLine(String.Format("Factuurnummer: {0}", xmlDoc.Documentnummer))
								If ahRow.Tellerstand > 0 Then
									sb.AppendLine(String.Format("Tellerstand:   {0}", ahRow.Tellerstand))
								End If
								Dim i As Integer = 1
								For Each dr As DataRow In linkDoc.Data.Tables(0).Rows
									Dim artikelnr As String = FixDBNullString(dr("Artikelnummer"), "")
									Dim omschrijving As String = FixDBNullString(dr("Omschrijving"), "")
									If artikelnr.Length > 16 Then artikelnr = artikelnr.Substring(0, 16)
									If omschrijving.Length > 30 Then omschrijving = omschrijving.Substring(0, 30)
									sb.Append(String.Format("{0,-2}", i))
									sb.Append(" ")
									sb.Append(String.Format("{0,-16}", artikelnr))
									sb.Append(" ")
									sb.Append(String.Format("{0,-30}", omschrijving))
									ExportGetal(sb, dr, "Stuksprijs")
									ExportGetal(sb, dr, "Aantal")
									ExportGetal(sb, dr, "Totaal")
									sb.AppendLine()
									i += 1
								Next
								sb.AppendLine(New String("-"c, 80))
								sb.AppendLine()
							End If
						End If
					Case DboAutohistorieRow.Regelsoort.Bandenwissel
						If xmlDataFunction IsNot Nothing Then
							Dim bandendata As DataSet = xmlDataFunction(ahRow.SoortCode, ahRow.xmlData)
							If bandendata IsNot Nothing Then
								' Only rows whose Positie contains Voertuig count, and the season
								' of the first such row is printed. Example: All season is printed
								' as "All season" banden geplaatst.
								Dim rowList = (From row In bandendata.FirstTable Where row.Field(Of String)("Positie").Contains("Voertuig")).Select(Function(row) row).ToList

								If rowList IsNot Nothing AndAlso rowList.Count > 0 Then
									sb.AppendLine(New String("-"c, 80))
									sb.AppendLine(String.Format("{0:dd-MM-yyyy} - Bandenwissel", ahRow.Datum))
									Dim seizoen As String = rowList(0)("Seizoen").ToString
									seizoen = seizoen.Replace("All season", """All season"" banden")
									sb.AppendLine(String.Format("{0} geplaatst.", seizoen))
									sb.AppendLine(New String("-"c, 80))
									sb.AppendLine()
								End If
							End If
						End If
					Case DboAutohistorieRow.Regelsoort.RDW_APK_melding
						Dim xmlDoc As ExD_RDWAPK = getTypedXMLData(Of ExD_RDWAPK)(ahRow.xmlData)
						If xmlDoc IsNot Nothing Then

							Dim linkDoc As LinkedData = getLinkedDocument(connectionString, ahRow, documentExporter, xmlDataFunction)
							If linkDoc?.Data IsNot Nothing AndAlso linkDoc.Data.Tables.Count > 0 AndAlso linkDoc.Data.Tables(0).Rows.Count > 0 Then
								sb.AppendLine(New String("-"c, 80))
								sb.AppendLine(String.Format("{0:dd-MM-yyyy} - APK Melding", ahRow.Datum))
								For Each dr As DataRow In linkDoc.Data.Tables(0).Rows
									' Column 0 of the answer table is the label and column 1 the
									' text. The label, without the Voertuig Gebreken - Voertuig
									' prefix, fills 40 columns, and the text wraps at 40 in the
									' other 40.
									Dim schadeID As String = CStr(dr(0))
									Dim schadeTekst As String = CStr(dr(1))
									schadeID = schadeID.Replace("Voertuig Gebreken - Voertuig ", "")
									sb.Append(String.Format("{0,-40}", schadeID))
									ExportText(sb, schadeTekst, 40, 40)
								Next
								sb.AppendLine(New String("-"c, 80))
								sb.AppendLine()
							End If
						End If
					Case DboAutohistorieRow.Regelsoort.RDW_auto_demontage
						Dim xmlDoc As ExD_RDWTransactieAlgemeen = getTypedXMLData(Of ExD_RDWTransactieAlgemeen)(ahRow.xmlData)
						If xmlDoc IsNot Nothing Then

							Dim linkDoc As LinkedData = getLinkedDocument(connectionString, ahRow, documentExporter, xmlDataFunction)
							If linkDoc?.Data IsNot Nothing AndAlso linkDoc.Data.Tables.Count > 0 AndAlso linkDoc.Data.Tables(0).Rows.Count > 0 Then
								sb.AppendLine(New String("-"c, 80))
								sb.AppendLine(String.Format("{0:dd-MM-yyyy} - Auto gedemonteerd", ahRow.Datum))
								For Each dr As DataRow In linkDoc.Data.Tables(0).Rows
									Dim schadeID As String = CStr(dr(0))
									Dim schadeTekst As String = CStr(dr(1))
									sb.Append(String.Format("{0,-40}", schadeID))
									ExportText(sb, schadeTekst, 40, 40)
								Next
								sb.AppendLine(New String("-"c, 80))
								sb.AppendLine()
							End If
						End If
					' Odometer registrations need no lookup; date and value come from the display
					' row.
					Case DboAutohistorieRow.Regelsoort.RDW_tellerstand_registratie
						sb.AppendLine(New String("-"c, 80))
						sb.AppendLine(String.Format("{0:dd-MM-yyyy} - Tellerstand: {1} (doorgegeven aan het RDW - OKR)", ahRow.Datum, ahRow.Tellerstand.ToString))
						sb.AppendLine(New String("-"c, 80))
						sb.AppendLine()
					Case DboAutohistorieRow.Regelsoort.RDW_bedrijfsvoorraadbewijs, DboAutohistorieRow.Regelsoort.RDW_exportkentekenbewijs, DboAutohistorieRow.Regelsoort.RDW_kentekencard_overdrachtsverklaring, DboAutohistorieRow.Regelsoort.RDW_vrijwaringsbewijs
						' The base class is read only to check that the payload parses. The
						' printed fields come from the answer table built by getLinkedDocument.
						Dim xmlDoc As ExD_RDWTransactieAlgemeen = getTypedXMLData(Of ExD_RDWTransactieAlgemeen)(ahRow.xmlData)
						If xmlDoc IsNot Nothing Then

							Dim linkDoc As LinkedData = getLinkedDocument(connectionString, ahRow, documentExporter, xmlDataFunction)
							If linkDoc?.Data IsNot Nothing AndAlso linkDoc.Data.Tables.Count > 0 AndAlso linkDoc.Data.Tables(0).Rows.Count > 0 Then
								sb.AppendLine(New String("-"c, 80))
								If ahRow.SoortCode = DboAutohistorieRow.Regelsoort.RDW_bedrijfsvoorraadbewijs Then
									sb.AppendLine(String.Format("{0:dd-MM-yyyy} - Bedrijfsvoorraadbewijs aangevraagd", ahRow.Datum))
								ElseIf ahRow.SoortCode = DboAutohistorieRow.Regelsoort.RDW_exportkentekenbewijs Then
									sb.AppendLine(String.Format("{0:dd-MM-yyyy} - Exportkenteken aangevraagd", ahRow.Datum))
								ElseIf ahRow.SoortCode = DboAutohistorieRow.Regelsoort.RDW_kentekencard_overdrachtsverklaring Then
									sb.AppendLine(String.Format("{0:dd-MM-yyyy} - Overdrachtsverklaring aangevraagd", ahRow.Datum))
								ElseIf ahRow.SoortCode = DboAutohistorieRow.Regelsoort.RDW_vrijwaringsbewijs Then
									sb.AppendLine(String.Format("{0:dd-MM-yyyy} - Vrijwaringsbewijs aangevraagd", ahRow.Datum))
								End If
								For Each dr As DataRow In linkDoc.Data.Tables(0).Rows
									Dim schadeID As String = CStr(dr(0))
									Dim schadeTekst As String = CStr(dr(1))
									schadeID = schadeID.Replace("Voertuig Gebreken - Voertuig ", "")
									sb.Append(String.Format("{0,-40}", schadeID))
									ExportText(sb, schadeTekst, 40, 40)
								Next
								sb.AppendLine(New String("-"c, 80))
								sb.AppendLine()
							End If
						End If
					Case DboAutohistorieRow.Regelsoort.Eigen_document
						Dim xmlDoc As ExD_EigenDocument = getTypedXMLData(Of ExD_EigenDocument)(ahRow.xmlData)

						If xmlDoc IsNot Nothing Then
							Dim doc = DboDocumentenRow.GetDocument(connectionString, ahRow.ID, xmlDoc.Documentnummer)

							If doc IsNot Nothing AndAlso doc.doc_Data IsNot Nothing Then
								Dim strDoc As String = String.Empty
								' Plain text is decoded with the zero-byte UTF-16 guess. RTF needs
								' the decoder function; without one, strDoc stays empty and the
								' document is skipped.
								If doc.DocumentType = EcDocumentTypes.DocumentTypes.Platte_tekst Then
									strDoc = GetStringFromByteArray(doc.doc_Data)
								ElseIf doc.DocumentType = EcDocumentTypes.DocumentTypes.RTF_tekst AndAlso rtfDataToPlaintextDecoder IsNot Nothing Then
									strDoc = rtfDataToPlaintextDecoder(GetStringFromByteArray(doc.doc_Data))
								End If
								If Not String.IsNullOrEmpty(strDoc) Then
									' Splitting on LF and then dropping CR handles both LF and
									' CRLF line ends. Split returns at least one element, so the
									' heading is always written for non-empty text.
									Dim lines() As String = strDoc.Split(CType(vbLf, Char()))
									If lines.Count > 0 Then
										sb.AppendLine(New String("-"c, 80))
										sb.AppendLine(String.Format("{0:dd-MM-yyyy} - Tekst document: {1}", ahRow.Datum, doc.doc_Omschrijving))
									End If
									For Each ln In lines
										sb.AppendLine(ln.Replace(vbCr, ""))
									Next
								End If
							End If

						End If
				End Select
			Next

			ExportToText = sb.ToString
		End Using
	End Function

	''' <summary>
	''' Decodes as UTF-16 little-endian when DetectBrokenUnicode sees the zero-byte pattern,
	''' otherwise as UTF-8.
	''' </summary>
	Private Shared Function GetStringFromByteArray(bytes() As Byte) As String

		If DetectBrokenUnicode(bytes) Then
			Return Encoding.Unicode.GetString(bytes)
		Else
			Return Encoding.UTF8.GetString(bytes)
		End If

	End Function
	''' <summary>
	''' Same test as in findInSubrows. It needs more than 5 bytes so that index 5 exists, and checks
	''' only the bytes at 1, 3 and 5, never the ones in between.
	''' </summary>
	Private Shared Function DetectBrokenUnicode(bytes() As Byte) As Boolean
		If bytes.Length > 5 AndAlso bytes(1) = 0 AndAlso bytes(3) = 0 AndAlso bytes(5) = 0 Then
			Return True
		Else
			Return False
		End If
	End Function

#End Region

End Class
