' Maps one GoedOntDetail record onto typed properties whose column values are read and written
' through the ExtDataRowMapper base, and forms the row half of the partial class whose other half
' runs the table's SQL. Each property reads its column through the typed getter matching its .NET
' type and writes through the matching setter, raising NotifyPropertyChanged with the column name
' when the value differs or OverwriteMode is set. No property derives one column from another, so
' totals, net prices and the supplier-side copies change only when callers set them.
Option Explicit On
Imports Prinevia.Common
Imports Prinevia.QuickORM
Imports System
Imports System.Data

''' <summary>
''' DboGoedOntDetailRow Row Object.
''' </summary>
<Serializable()> _
Partial Public Class DboGoedOntDetailRow : Inherits ExtDataRowMapper(Of DboGoedOntDetailRow)

#Region "ormPkColumns ( 3 )"

	''' <summary>
	''' goed_Filiaalnr
	''' smallint,NotNULL,[pk(1)],[OnKey({1,1})],[NamedRange({goed_Filiaalnr;goed_GoedOntnr;goed_Regelnr})]
	''' </summary>
	Public Property goed_Filiaalnr As System.Int16
		Get
			Return GetShortValue("goed_Filiaalnr")
		End Get
		Set(value As System.Int16)
			' When OverwriteMode is True, the column is written and NotifyPropertyChanged is
			' raised even if the value is unchanged, so assigning the same branch number twice
			' notifies twice. When OverwriteMode is False, an equal value is ignored. Every setter
			' in this class follows this pattern, with the comparison suited to its type.
			If GetShortValue("goed_Filiaalnr") <> value Or OverwriteMode Then
				' goed_Filiaalnr and goed_GoedOntnr are the pair that the collection file's load,
				' delete and MAX queries filter on, so these two values decide which line set a
				' row is loaded or deleted with.
				SetShortValue("goed_Filiaalnr", value)
				NotifyPropertyChanged("goed_Filiaalnr")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_GoedOntnr
	''' bigint,NotNULL,[pk(2)],[OnKey({1,2})]
	''' </summary>
	Public Property goed_GoedOntnr As Int32
		Get
			Return GetIntegerValue("goed_GoedOntnr")
		End Get
		Set(value As Int32)
			' This key column is read and written with the Integer accessors, unlike the two Int16
			' key columns around it; each getter and setter pair must use the accessors for the
			' property's own type.
			If GetIntegerValue("goed_GoedOntnr") <> value Or OverwriteMode Then
				SetIntegerValue("goed_GoedOntnr", value)
				NotifyPropertyChanged("goed_GoedOntnr")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_Regelnr
	''' smallint,NotNULL,[pk(3)],[OnKey({1,3})]
	''' </summary>
	Public Property goed_Regelnr As System.Int16
		Get
			Return GetShortValue("goed_Regelnr")
		End Get
		Set(value As System.Int16)
			' The third key column tells lines of one goed_Filiaalnr and goed_GoedOntnr pair
			' apart. The collection queries never filter on it, so they act on all goed_Regelnr
			' values of the pair together.
			If GetShortValue("goed_Regelnr") <> value Or OverwriteMode Then
				SetShortValue("goed_Regelnr", value)
				NotifyPropertyChanged("goed_Regelnr")
			End If
		End Set
	End Property

#End Region

#Region "mandatory columns: goed_InternRegelnr,goed_InternArtikelnr,goed_ArtikelnrLev,goed_ArtikelgroepLev,goed_Omschrijving,goed_AantalLev,goed_AantalOntvangenLev,goed_Brutoverkoopprijs,goed_BrutoprijsLev,goed_KortingspercLev,goed_NettoprijsLev,goed_PrijsEenheidLev,goed_KourantheidskodeLev,goed_Aantal,goed_AantalOntvangen,goed_Bestelordernr,goed_BestelorderRegelnr,goed_Artikelnr,goed_Artikelgroep,goed_InkoopprijsArtikelstam,goed_Brutoprijs,goed_Kortingsperc,goed_Nettoprijs,goed_PrijsEenheid,goed_Kourantheidskode,goed_RegelTotaal,goed_VerpakkingsEenheid,goed_Verpakkingsfactor,goed_PartsnetOrdernr,goed_PartsnetPakbonnr,goed_PartsnetInternregelnr,goed_AantalResponse,goed_AantalPakbon,goed_BestelEenheid,goed_Btwcode,goed_Regelsoort,goed_Kode_Voorraad,goed_Ordernrverkoop,goed_Regelnrverkoop,goed_PNPakbonprijs,TmsUpdate,TmsCreate,Uid"

	''' <summary>
	''' goed_InternRegelnr
	''' bigint,NotNULL
	''' </summary>
	Public Property goed_InternRegelnr As Int32
		Get
			Return GetIntegerValue("goed_InternRegelnr")
		End Get
		Set(value As Int32)
			' GetInternRegelnr computes a candidate for this column as MAX plus one over the same
			' pair, e.g. 8 when 7 is the highest; the setter itself accepts any Int32 and does not
			' check it against other lines.
			If GetIntegerValue("goed_InternRegelnr") <> value Or OverwriteMode Then
				SetIntegerValue("goed_InternRegelnr", value)
				NotifyPropertyChanged("goed_InternRegelnr")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_InternArtikelnr
	''' bigint,NotNULL
	''' </summary>
	Public Property goed_InternArtikelnr As Int32
		Get
			Return GetIntegerValue("goed_InternArtikelnr")
		End Get
		Set(value As Int32)
			If GetIntegerValue("goed_InternArtikelnr") <> value Or OverwriteMode Then
				SetIntegerValue("goed_InternArtikelnr", value)
				NotifyPropertyChanged("goed_InternArtikelnr")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_ArtikelnrLev
	''' nvarchar(50),NotNULL
	''' </summary>
	Public Property goed_ArtikelnrLev As String
		Get
			Return GetStringValue("goed_ArtikelnrLev")
		End Get
		Set(value As String)
			' The shared String.Equals compares ordinally and accepts Nothing on either side. So
			' "ab" to "AB" counts as a change, Nothing to Nothing does not, and Nothing against an
			' empty string does. Every String setter in this class uses the same comparison.
			If Not String.Equals(GetStringValue("goed_ArtikelnrLev"), value) Or OverwriteMode Then
				SetStringValue("goed_ArtikelnrLev", value)
				NotifyPropertyChanged("goed_ArtikelnrLev")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_ArtikelgroepLev
	''' int,NotNULL
	''' </summary>
	Public Property goed_ArtikelgroepLev As Int32
		Get
			Return GetIntegerValue("goed_ArtikelgroepLev")
		End Get
		Set(value As Int32)
			' This value is stored separately from goed_Artikelgroep; neither setter copies into
			' the other, so the two can differ on the same row.
			If GetIntegerValue("goed_ArtikelgroepLev") <> value Or OverwriteMode Then
				SetIntegerValue("goed_ArtikelgroepLev", value)
				NotifyPropertyChanged("goed_ArtikelgroepLev")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_Omschrijving
	''' nvarchar(200),NotNULL
	''' </summary>
	Public Property goed_Omschrijving As String
		Get
			Return GetStringValue("goed_Omschrijving")
		End Get
		Set(value As String)
			' The nvarchar(200) length from the summary is not checked here; the string is handed
			' to SetStringValue as given.
			If Not String.Equals(GetStringValue("goed_Omschrijving"), value) Or OverwriteMode Then
				SetStringValue("goed_Omschrijving", value)
				NotifyPropertyChanged("goed_Omschrijving")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_AantalLev
	''' decimal,NotNULL
	''' </summary>
	Public Property goed_AantalLev As Decimal
		Get
			Return GetDecimalValue("goed_AantalLev")
		End Get
		Set(value As Decimal)
			' Decimal inequality is numeric, so 2.0 and 2.00 compare equal. Outside OverwriteMode,
			' assigning 2.00 over a stored 2.0 neither writes nor notifies, and the stored scale
			' stays 2.0.
			If GetDecimalValue("goed_AantalLev") <> value Or OverwriteMode Then
				SetDecimalValue("goed_AantalLev", value)
				NotifyPropertyChanged("goed_AantalLev")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_AantalOntvangenLev
	''' decimal,NotNULL
	''' </summary>
	Public Property goed_AantalOntvangenLev As Decimal
		Get
			Return GetDecimalValue("goed_AantalOntvangenLev")
		End Get
		Set(value As Decimal)
			' This quantity is kept apart from goed_AantalLev and goed_AantalOntvangen; setting
			' any one of these quantities leaves the others untouched.
			If GetDecimalValue("goed_AantalOntvangenLev") <> value Or OverwriteMode Then
				SetDecimalValue("goed_AantalOntvangenLev", value)
				NotifyPropertyChanged("goed_AantalOntvangenLev")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_Brutoverkoopprijs
	''' decimal,NotNULL
	''' </summary>
	Public Property goed_Brutoverkoopprijs As Decimal
		Get
			Return GetDecimalValue("goed_Brutoverkoopprijs")
		End Get
		Set(value As Decimal)
			If GetDecimalValue("goed_Brutoverkoopprijs") <> value Or OverwriteMode Then
				SetDecimalValue("goed_Brutoverkoopprijs", value)
				NotifyPropertyChanged("goed_Brutoverkoopprijs")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_BrutoprijsLev
	''' decimal,NotNULL
	''' </summary>
	Public Property goed_BrutoprijsLev As Decimal
		Get
			Return GetDecimalValue("goed_BrutoprijsLev")
		End Get
		Set(value As Decimal)
			If GetDecimalValue("goed_BrutoprijsLev") <> value Or OverwriteMode Then
				SetDecimalValue("goed_BrutoprijsLev", value)
				NotifyPropertyChanged("goed_BrutoprijsLev")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_KortingspercLev
	''' decimal,NotNULL
	''' </summary>
	Public Property goed_KortingspercLev As Decimal
		Get
			Return GetDecimalValue("goed_KortingspercLev")
		End Get
		Set(value As Decimal)
			' goed_NettoprijsLev is not recalculated when this percentage or goed_BrutoprijsLev
			' changes; each of the three columns is written only through its own setter.
			If GetDecimalValue("goed_KortingspercLev") <> value Or OverwriteMode Then
				SetDecimalValue("goed_KortingspercLev", value)
				NotifyPropertyChanged("goed_KortingspercLev")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_NettoprijsLev
	''' decimal,NotNULL
	''' </summary>
	Public Property goed_NettoprijsLev As Decimal
		Get
			Return GetDecimalValue("goed_NettoprijsLev")
		End Get
		Set(value As Decimal)
			If GetDecimalValue("goed_NettoprijsLev") <> value Or OverwriteMode Then
				SetDecimalValue("goed_NettoprijsLev", value)
				NotifyPropertyChanged("goed_NettoprijsLev")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_PrijsEenheidLev
	''' smallint,NotNULL
	''' </summary>
	Public Property goed_PrijsEenheidLev As System.Int16
		Get
			Return GetShortValue("goed_PrijsEenheidLev")
		End Get
		Set(value As System.Int16)
			' Int16 holds -32768 to 32767. When Option Strict is off, an Integer such as 40000
			' passed here is narrowed at the call and throws OverflowException before the setter
			' body runs.
			If GetShortValue("goed_PrijsEenheidLev") <> value Or OverwriteMode Then
				SetShortValue("goed_PrijsEenheidLev", value)
				NotifyPropertyChanged("goed_PrijsEenheidLev")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_KourantheidskodeLev
	''' nvarchar(50),NotNULL
	''' </summary>
	Public Property goed_KourantheidskodeLev As String
		Get
			Return GetStringValue("goed_KourantheidskodeLev")
		End Get
		Set(value As String)
			If Not String.Equals(GetStringValue("goed_KourantheidskodeLev"), value) Or OverwriteMode Then
				SetStringValue("goed_KourantheidskodeLev", value)
				NotifyPropertyChanged("goed_KourantheidskodeLev")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_Aantal
	''' decimal,NotNULL
	''' </summary>
	Public Property goed_Aantal As Decimal
		Get
			Return GetDecimalValue("goed_Aantal")
		End Get
		Set(value As Decimal)
			' Setting this quantity does not update goed_RegelTotaal; callers that change
			' quantities or prices must set the total themselves.
			If GetDecimalValue("goed_Aantal") <> value Or OverwriteMode Then
				SetDecimalValue("goed_Aantal", value)
				NotifyPropertyChanged("goed_Aantal")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_AantalOntvangen
	''' decimal,NotNULL
	''' </summary>
	Public Property goed_AantalOntvangen As Decimal
		Get
			Return GetDecimalValue("goed_AantalOntvangen")
		End Get
		Set(value As Decimal)
			If GetDecimalValue("goed_AantalOntvangen") <> value Or OverwriteMode Then
				SetDecimalValue("goed_AantalOntvangen", value)
				NotifyPropertyChanged("goed_AantalOntvangen")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_Bestelordernr
	''' bigint,NotNULL
	''' </summary>
	Public Property goed_Bestelordernr As Int32
		Get
			Return GetIntegerValue("goed_Bestelordernr")
		End Get
		Set(value As Int32)
			' goed_Bestelordernr and goed_BestelorderRegelnr are independent properties; nothing
			' here checks that together they refer to an existing order line.
			If GetIntegerValue("goed_Bestelordernr") <> value Or OverwriteMode Then
				SetIntegerValue("goed_Bestelordernr", value)
				NotifyPropertyChanged("goed_Bestelordernr")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_BestelorderRegelnr
	''' bigint,NotNULL
	''' </summary>
	Public Property goed_BestelorderRegelnr As Int32
		Get
			Return GetIntegerValue("goed_BestelorderRegelnr")
		End Get
		Set(value As Int32)
			If GetIntegerValue("goed_BestelorderRegelnr") <> value Or OverwriteMode Then
				SetIntegerValue("goed_BestelorderRegelnr", value)
				NotifyPropertyChanged("goed_BestelorderRegelnr")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_Artikelnr
	''' nvarchar(50),NotNULL
	''' </summary>
	Public Property goed_Artikelnr As String
		Get
			Return GetStringValue("goed_Artikelnr")
		End Get
		Set(value As String)
			' goed_Artikelnr is a string column while goed_InternArtikelnr is an Int32. The two
			' are set independently, and this class does no lookup that ties them together.
			If Not String.Equals(GetStringValue("goed_Artikelnr"), value) Or OverwriteMode Then
				SetStringValue("goed_Artikelnr", value)
				NotifyPropertyChanged("goed_Artikelnr")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_Artikelgroep
	''' int,NotNULL
	''' </summary>
	Public Property goed_Artikelgroep As Int32
		Get
			Return GetIntegerValue("goed_Artikelgroep")
		End Get
		Set(value As Int32)
			If GetIntegerValue("goed_Artikelgroep") <> value Or OverwriteMode Then
				SetIntegerValue("goed_Artikelgroep", value)
				NotifyPropertyChanged("goed_Artikelgroep")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_InkoopprijsArtikelstam
	''' decimal,NotNULL
	''' </summary>
	Public Property goed_InkoopprijsArtikelstam As Decimal
		Get
			Return GetDecimalValue("goed_InkoopprijsArtikelstam")
		End Get
		Set(value As Decimal)
			If GetDecimalValue("goed_InkoopprijsArtikelstam") <> value Or OverwriteMode Then
				SetDecimalValue("goed_InkoopprijsArtikelstam", value)
				NotifyPropertyChanged("goed_InkoopprijsArtikelstam")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_Brutoprijs
	''' decimal,NotNULL
	''' </summary>
	Public Property goed_Brutoprijs As Decimal
		Get
			Return GetDecimalValue("goed_Brutoprijs")
		End Get
		Set(value As Decimal)
			If GetDecimalValue("goed_Brutoprijs") <> value Or OverwriteMode Then
				SetDecimalValue("goed_Brutoprijs", value)
				NotifyPropertyChanged("goed_Brutoprijs")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_Kortingsperc
	''' decimal,NotNULL
	''' </summary>
	Public Property goed_Kortingsperc As Decimal
		Get
			Return GetDecimalValue("goed_Kortingsperc")
		End Get
		Set(value As Decimal)
			If GetDecimalValue("goed_Kortingsperc") <> value Or OverwriteMode Then
				SetDecimalValue("goed_Kortingsperc", value)
				NotifyPropertyChanged("goed_Kortingsperc")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_Nettoprijs
	''' decimal,NotNULL
	''' </summary>
	Public Property goed_Nettoprijs As Decimal
		Get
			Return GetDecimalValue("goed_Nettoprijs")
		End Get
		Set(value As Decimal)
			' Like the Lev price columns, goed_Nettoprijs is not derived from goed_Brutoprijs and
			' goed_Kortingsperc here, so a changed discount leaves the stored net price as it was.
			If GetDecimalValue("goed_Nettoprijs") <> value Or OverwriteMode Then
				SetDecimalValue("goed_Nettoprijs", value)
				NotifyPropertyChanged("goed_Nettoprijs")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_PrijsEenheid
	''' smallint,NotNULL
	''' </summary>
	Public Property goed_PrijsEenheid As System.Int16
		Get
			Return GetShortValue("goed_PrijsEenheid")
		End Get
		Set(value As System.Int16)
			If GetShortValue("goed_PrijsEenheid") <> value Or OverwriteMode Then
				SetShortValue("goed_PrijsEenheid", value)
				NotifyPropertyChanged("goed_PrijsEenheid")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_Kourantheidskode
	''' nvarchar(50),NotNULL
	''' </summary>
	Public Property goed_Kourantheidskode As String
		Get
			Return GetStringValue("goed_Kourantheidskode")
		End Get
		Set(value As String)
			If Not String.Equals(GetStringValue("goed_Kourantheidskode"), value) Or OverwriteMode Then
				SetStringValue("goed_Kourantheidskode", value)
				NotifyPropertyChanged("goed_Kourantheidskode")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_RegelTotaal
	''' decimal,NotNULL
	''' </summary>
	Public Property goed_RegelTotaal As Decimal
		Get
			Return GetDecimalValue("goed_RegelTotaal")
		End Get
		Set(value As Decimal)
			' This is a stored value only: it changes solely through this setter, however
			' goed_Aantal, goed_Nettoprijs or goed_PrijsEenheid are changed.
			If GetDecimalValue("goed_RegelTotaal") <> value Or OverwriteMode Then
				SetDecimalValue("goed_RegelTotaal", value)
				NotifyPropertyChanged("goed_RegelTotaal")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_VerpakkingsEenheid
	''' nvarchar(50),NotNULL
	''' </summary>
	Public Property goed_VerpakkingsEenheid As String
		Get
			Return GetStringValue("goed_VerpakkingsEenheid")
		End Get
		Set(value As String)
			If Not String.Equals(GetStringValue("goed_VerpakkingsEenheid"), value) Or OverwriteMode Then
				SetStringValue("goed_VerpakkingsEenheid", value)
				NotifyPropertyChanged("goed_VerpakkingsEenheid")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_Verpakkingsfactor
	''' decimal,NotNULL
	''' </summary>
	Public Property goed_Verpakkingsfactor As Decimal
		Get
			Return GetDecimalValue("goed_Verpakkingsfactor")
		End Get
		Set(value As Decimal)
			' This is a Decimal, unlike the String goed_VerpakkingsEenheid beside it; this class
			' applies neither of them to any quantity.
			If GetDecimalValue("goed_Verpakkingsfactor") <> value Or OverwriteMode Then
				SetDecimalValue("goed_Verpakkingsfactor", value)
				NotifyPropertyChanged("goed_Verpakkingsfactor")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_PartsnetOrdernr
	''' bigint,NotNULL
	''' </summary>
	Public Property goed_PartsnetOrdernr As Int32
		Get
			Return GetIntegerValue("goed_PartsnetOrdernr")
		End Get
		Set(value As Int32)
			If GetIntegerValue("goed_PartsnetOrdernr") <> value Or OverwriteMode Then
				SetIntegerValue("goed_PartsnetOrdernr", value)
				NotifyPropertyChanged("goed_PartsnetOrdernr")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_PartsnetPakbonnr
	''' bigint,NotNULL
	''' </summary>
	Public Property goed_PartsnetPakbonnr As Int32
		Get
			Return GetIntegerValue("goed_PartsnetPakbonnr")
		End Get
		Set(value As Int32)
			If GetIntegerValue("goed_PartsnetPakbonnr") <> value Or OverwriteMode Then
				SetIntegerValue("goed_PartsnetPakbonnr", value)
				NotifyPropertyChanged("goed_PartsnetPakbonnr")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_PartsnetInternregelnr
	''' bigint,NotNULL
	''' </summary>
	Public Property goed_PartsnetInternregelnr As Int32
		Get
			Return GetIntegerValue("goed_PartsnetInternregelnr")
		End Get
		Set(value As Int32)
			If GetIntegerValue("goed_PartsnetInternregelnr") <> value Or OverwriteMode Then
				SetIntegerValue("goed_PartsnetInternregelnr", value)
				NotifyPropertyChanged("goed_PartsnetInternregelnr")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_AantalResponse
	''' decimal,NotNULL
	''' </summary>
	Public Property goed_AantalResponse As Decimal
		Get
			Return GetDecimalValue("goed_AantalResponse")
		End Get
		Set(value As Decimal)
			If GetDecimalValue("goed_AantalResponse") <> value Or OverwriteMode Then
				SetDecimalValue("goed_AantalResponse", value)
				NotifyPropertyChanged("goed_AantalResponse")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_AantalPakbon
	''' decimal,NotNULL
	''' </summary>
	Public Property goed_AantalPakbon As Decimal
		Get
			Return GetDecimalValue("goed_AantalPakbon")
		End Get
		Set(value As Decimal)
			If GetDecimalValue("goed_AantalPakbon") <> value Or OverwriteMode Then
				SetDecimalValue("goed_AantalPakbon", value)
				NotifyPropertyChanged("goed_AantalPakbon")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_BestelEenheid
	''' decimal,NotNULL
	''' </summary>
	Public Property goed_BestelEenheid As Decimal
		Get
			Return GetDecimalValue("goed_BestelEenheid")
		End Get
		Set(value As Decimal)
			If GetDecimalValue("goed_BestelEenheid") <> value Or OverwriteMode Then
				SetDecimalValue("goed_BestelEenheid", value)
				NotifyPropertyChanged("goed_BestelEenheid")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_Btwcode
	''' smallint,NotNULL
	''' </summary>
	Public Property goed_Btwcode As System.Int16
		Get
			Return GetShortValue("goed_Btwcode")
		End Get
		Set(value As System.Int16)
			If GetShortValue("goed_Btwcode") <> value Or OverwriteMode Then
				SetShortValue("goed_Btwcode", value)
				NotifyPropertyChanged("goed_Btwcode")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_Regelsoort
	''' nchar(1),NotNULL
	''' </summary>
	Public Property goed_Regelsoort As String
		Get
			Return GetStringValue("goed_Regelsoort")
		End Get
		Set(value As String)
			' The nchar(1) width is not enforced: a longer or empty string passes the
			' String.Equals check and is written as given.
			If Not String.Equals(GetStringValue("goed_Regelsoort"), value) Or OverwriteMode Then
				SetStringValue("goed_Regelsoort", value)
				NotifyPropertyChanged("goed_Regelsoort")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_Kode_Voorraad
	''' smallint,NotNULL
	''' </summary>
	Public Property goed_Kode_Voorraad As System.Int16
		Get
			Return GetShortValue("goed_Kode_Voorraad")
		End Get
		Set(value As System.Int16)
			If GetShortValue("goed_Kode_Voorraad") <> value Or OverwriteMode Then
				SetShortValue("goed_Kode_Voorraad", value)
				NotifyPropertyChanged("goed_Kode_Voorraad")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_Ordernrverkoop
	''' bigint,NotNULL
	''' </summary>
	Public Property goed_Ordernrverkoop As Int32
		Get
			Return GetIntegerValue("goed_Ordernrverkoop")
		End Get
		Set(value As Int32)
			If GetIntegerValue("goed_Ordernrverkoop") <> value Or OverwriteMode Then
				SetIntegerValue("goed_Ordernrverkoop", value)
				NotifyPropertyChanged("goed_Ordernrverkoop")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_Regelnrverkoop
	''' bigint,NotNULL
	''' </summary>
	Public Property goed_Regelnrverkoop As Int32
		Get
			Return GetIntegerValue("goed_Regelnrverkoop")
		End Get
		Set(value As Int32)
			If GetIntegerValue("goed_Regelnrverkoop") <> value Or OverwriteMode Then
				SetIntegerValue("goed_Regelnrverkoop", value)
				NotifyPropertyChanged("goed_Regelnrverkoop")
			End If
		End Set
	End Property

	''' <summary>
	''' goed_PNPakbonprijs
	''' decimal,NotNULL
	''' </summary>
	Public Property goed_PNPakbonprijs As Decimal
		Get
			Return GetDecimalValue("goed_PNPakbonprijs")
		End Get
		Set(value As Decimal)
			If GetDecimalValue("goed_PNPakbonprijs") <> value Or OverwriteMode Then
				SetDecimalValue("goed_PNPakbonprijs", value)
				NotifyPropertyChanged("goed_PNPakbonprijs")
			End If
		End Set
	End Property

	''' <summary>
	''' datetime,NotNULL,[OnOverwrite({})]
	''' </summary>
	Public Property TmsUpdate As DateTime
		Get
			Return GetDateTimeValue("TmsUpdate")
		End Get
		Set(value As DateTime)
			' DateTime equality compares ticks and ignores Kind, so a Utc and a Local value with
			' the same ticks count as unchanged. In OverwriteMode the timestamp is rewritten and
			' notified even then.
			If GetDateTimeValue("TmsUpdate") <> value Or OverwriteMode Then
				SetDateTimeValue("TmsUpdate", value)
				NotifyPropertyChanged("TmsUpdate")
			End If
		End Set
	End Property

	''' <summary>
	''' datetime,NotNULL,[OnOverwrite({})]
	''' </summary>
	Public Property TmsCreate As DateTime
		Get
			Return GetDateTimeValue("TmsCreate")
		End Get
		Set(value As DateTime)
			If GetDateTimeValue("TmsCreate") <> value Or OverwriteMode Then
				SetDateTimeValue("TmsCreate", value)
				NotifyPropertyChanged("TmsCreate")
			End If
		End Set
	End Property

	''' <summary>
	''' smallint,NotNULL,[OnOverwrite({})]
	''' </summary>
	Public Property Uid As System.Int16
		Get
			Return GetShortValue("Uid")
		End Get
		Set(value As System.Int16)
			' Uid is Int16 in this row but Int32 in DboBPMtabelRow, so code that handles both rows
			' must not assume one type; each property uses the accessor pair for its own type.
			If GetShortValue("Uid") <> value Or OverwriteMode Then
				SetShortValue("Uid", value)
				NotifyPropertyChanged("Uid")
			End If
		End Set
	End Property

#End Region

	''' <summary>
	''' Builds a row with no source DataRow, unlike New(dr); what the mapper holds before any setter
	''' runs is left to the base constructor.
	''' </summary>
	Public Sub New()

	End Sub

	Public Sub New(ByVal dr As DataRow)

		' Passes the DataRow to the ExtDataRowMapper constructor, so a row from the data set
		' returned by GetGoederenontvangstRegelsDS can be wrapped one DataRow at a time.
		MyBase.New(dr)

	End Sub

End Class
