' Collects the invoiced order lines for one licence plate. The constructor stores the context,
' order number and plate, then runs the query at once. That means each instance queries the
' database exactly once, and Orderregels is a snapshot taken at construction that does not reflect
' later changes. The query runs against the connection string of the supplied context.
Imports System.Data
Imports Prinevia.QuickORM

''' <summary>
''' de EwKentekenHistorie verzamelt informatie over een Kenteken.
''' </summary>
Public Class EwKentekenHistorie

    '***********************************************************************************************************
    ' Instance variables
    '***********************************************************************************************************
#Region "Instance variables"

    Private m_context As EwContext

    ''' <summary>
    ''' Het ordernummer.
    ''' </summary>
    Private m_ordernummer As Integer

    ''' <summary>
    ''' Het kenteken
    ''' </summary>
    Private m_kenteken As String

    ''' <summary>
    ''' Een datatable met regels.
    ''' </summary>
    Private m_orderregels As DataTable

#End Region

    '************************************************************************************************************
    ' Properties
    '************************************************************************************************************
#Region "Properties"

    Public ReadOnly Property Context As EwContext
        Get
            Return m_context
        End Get
    End Property

    Public ReadOnly Property Kenteken As String
        Get
            Return m_kenteken
        End Get
    End Property

    ''' <summary>
    ''' Returns the DataTable filled in the constructor itself, so any caller that modifies it
    ''' changes what every other caller of this instance sees.
    ''' </summary>
    Public ReadOnly Property Orderregels As DataTable
        Get
            Return m_orderregels
        End Get
    End Property

#End Region

    Public Sub New(ByVal context As EwContext, ByVal ordernummer As Integer, ByVal kenteken As String)
        m_context = context
        m_ordernummer = ordernummer
        m_kenteken = kenteken

        ' This must come after the fields are assigned, because GetOrderRegels reads m_context and
        ' m_kenteken.
        m_orderregels = GetOrderRegels()
    End Sub

    ''' <summary>
    ''' Each detail line is joined to its header on both branch and invoice number, which supplies
    ''' the invoice date and mileage. It is also joined to ArtikelStam, whose article group is
    ''' returned under the column name ohd_ArtikelGroep. Because these are inner joins, lines whose
    ''' article is absent from ArtikelStam are dropped. The plate is matched on the header, and
    ''' ohd_Faktuurnr &gt; 0 keeps only lines that belong to an invoice.
    ''' </summary>
    Private Function GetOrderRegels() As DataTable
        Dim sql As String
        sql = "
      SELECT 
		   [ohd_Filiaalnr]
		  ,[ohd_Faktuurnr]
		  ,[ohd_Ordernr]
		  ,[ohd_Orderdatum]
		  ,[ohd_Regelnr]
		  ,[ohd_RegelnrOrder]
		  ,[ohd_RegelnrPakbon]
		  ,[ohd_Pakbonnr]
		  ,[ohd_Pakbondatum]
		  ,[ohd_InternArtikelnr]
		  ,[ohd_Artikelnr]
		  ,[ohd_Omschrijving]
		  ,[ohd_GipLip]
		  ,[ohd_BrutoprijsArtikelStam]
		  ,[ohd_Brutoprijsoorspronkelijk]
		  ,[ohd_Brutoprijs]
		  ,[ohd_KortingspercOorspronkelijk]
		  ,[ohd_Kortingsperc]
		  ,[ohd_KortingsCode]
		  ,[ohd_NettoprijsOorspronkelijk]
		  ,[ohd_Nettoprijs]
		  ,[ohd_AantalOorspronkelijk]
		  ,[ohd_Aantal]
		  ,[ohd_AantalTeLeveren]
		  ,[ohd_AantalBO]
		  ,[ohd_PrijsEenheid]
		  ,[ohd_VerpakkingsEenheid]
		  ,[ohd_Verkoopeenheid]
		  ,[ohd_Btwcode]
		  ,[ohd_Soort]
		  ,[ohd_Regelsoort]
		  ,[ohd_RegelTotaal]
		  ,[ohd_RegelTotaalinclBTW]
		  ,ArtikelStam.art_Artikelgroep as [ohd_ArtikelGroep]
		  ,[ohd_Kourantheidskode]
		  ,[ohd_Kode_Voorraad]
		  ,[ohd_InternRegelnr]
		  ,[ohd_PartsnetOpgehaald]
		  ,[ohd_HFSPasnr]
		  ,[ohd_ReferentieKlant]
		  ,[ohd_PrijsAangepastDoorGebruiker]
		  ,[ohd_Markering]
		  ,[ohd_Verkopernr]
		  ,[ohd_AantalBesteld]
		  ,[ohd_LinkID]
		  ,[ohd_UniqueID]
		  ,[ohd_Printen]
		  ,[ohd_VerwerkingsID]
		  ,[ohd_VerwerkingKostenKent]
		  ,[ohd_AutoverkoopDetailGuid]
		  ,[ohd_BovagKode]
		  ,[ohd_KostprijsArbeid]
		  ,OrderHistDetail.TmsUpdate
		  ,OrderHistDetail.TmsCreate
		  ,OrderHistDetail.[Uid]
		  ,OrderHistHeader.ohh_Faktuurdatum 
      ,OrderHistHeader.ohh_Kilometerstand
		  FROM OrderHistDetail
      INNER JOIN OrderHistHeader 
      ON 
	      OrderHistHeader.ohh_Filiaalnr = OrderHistDetail.ohd_Filiaalnr
      AND
	      OrderHistHeader.ohh_Faktuurnr = OrderHistDetail.ohd_Faktuurnr
		INNER JOIN ArtikelStam ON ArtikelStam.art_InternArtikelnr = OrderHistDetail.ohd_InternArtikelnr
      WHERE ohh_Kenteken = @kenteken AND ohd_Faktuurnr > 0"

        Dim esc As ExtSqlCommand = New ExtSqlCommand(sql)
        esc.ConnectionString = Me.m_context.ConnectionString
        ' This binds @kenteken in the WHERE clause, so the plate text is passed as a value and
        ' never becomes part of the SQL.
        esc.AddSqlParameter("kenteken", Me.m_kenteken)

        Return esc.GetDataTable

    End Function

End Class
