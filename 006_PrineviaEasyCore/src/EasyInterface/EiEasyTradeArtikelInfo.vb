' Fetches article data from the webshop service and maps it onto EcArtikelInfo objects. GetInfo
' supplies fixed credentials to GetInfoExt, which sends one compressed request and unpacks the
' reply through elZip.DecompressDataset. The reply's ArtikelGegevens, VoorraadGegevens and
' PrijsGegevens tables feed the article-number overload of FillEcArtikelInfoFromDataTable.
' Alternative articles go through the intern-number overload, which only resolves an intern number
' to an article number and then delegates. The private notify helpers raise PropertyChanged for
' this instance.
Imports System.ComponentModel
Imports Prinevia.EasyCore.wsWebShopInterface
Imports Prinevia.EasyCore.EasyLib

Namespace EasyInterface
  Public Class EiEasyTradeArtikelInfo
    Inherits EcObject
    Implements INotifyPropertyChanged

    Public Sub New(context As EcContext)
      MyBase.New(context)
    End Sub

    ''' <summary>
    ''' Builds a comma-separated request list: the intern number when positive, otherwise "A" plus
    ''' the article number, with ";group" when the group is positive. For example, intern 12 and
    ''' then article "X7" in group 3 give ",12,AX7;3", and Substring(1) turns that into "12,AX7;3".
    ''' An empty list leaves an empty string, on which Substring(1) throws.
    ''' </summary>
    Private Shared Function GetArtikelString(artikelen As BindingList(Of EcArtikel)) As String
      Dim returnValue As String = String.Empty
      For Each artikel As EcArtikel In artikelen
        If artikel.InternArtikelnummer > 0 Then
          returnValue = String.Format("{0},{1}", returnValue, artikel.InternArtikelnummer)
        Else
          If artikel.Artikelgroep > 0 Then
            returnValue = String.Format("{0},A{1};{2}", returnValue, artikel.Artikelnummer, artikel.Artikelgroep)
          Else
            returnValue = String.Format("{0},A{1}", returnValue, artikel.Artikelnummer)
          End If
        End If
      Next

      Return returnValue.Substring(1)
    End Function

    Private Shared Function FillEcArtikelInfoFromDataTable(context As EcContext,
                                                           internArtikelnr As Integer,
                                                           dtArtikelGegevens As DataTable,
                                                           dtVoorraadGegevens As DataTable,
                                                           dtPrijsGegevens As DataTable) As EcArtikelInfo
      ' Find only works on the column set as Sort, so the view is sorted by the intern number
      ' first.
      Dim dvArtikelGegevens As New DataView(dtArtikelGegevens)
      dvArtikelGegevens.Sort = "art_InternArtikelnr"
      Dim rowIndex As Integer = dvArtikelGegevens.Find(internArtikelnr)
      If rowIndex >= 0 Then
        Return FillEcArtikelInfoFromDataTable(context, dvArtikelGegevens.Item(rowIndex).Item("art_Artikelnr").ToString, dtArtikelGegevens, dtVoorraadGegevens, dtPrijsGegevens)
      End If
      ' Returns Nothing when the intern number is not in ArtikelGegevens, so callers can receive
      ' Nothing here.
      Return Nothing
    End Function

    Private Shared Function FillEcArtikelInfoFromDataTable(context As EcContext,
                                                           artikelnummer As String,
                                                           dtArtikelGegevens As DataTable,
                                                           dtVoorraadGegevens As DataTable,
                                                           dtPrijsGegevens As DataTable) As EcArtikelInfo
      ' The object is created up front, so an unmatched article number yields an empty
      ' EcArtikelInfo rather than Nothing.
      Dim ecArtikelInfo As New EcArtikelInfo(context)

      Dim rowIndex As Integer

      Dim dvArtikelGegevens As New DataView(dtArtikelGegevens)
      Dim dvVoorraadGegevens As New DataView(dtVoorraadGegevens)
      Dim dvPrijsGegevens As New DataView(dtPrijsGegevens)
      dvArtikelGegevens.Sort = "art_Artikelnr"
      dvVoorraadGegevens.Sort = "InternArtikelnr"
      dvPrijsGegevens.Sort = "InternArtikelnr"

      Dim voorraadTotaal As Decimal = 0

      rowIndex = dvArtikelGegevens.Find(artikelnummer)
      ' Find returns -1 on no match, so the lookup is retried against the short article number.
      If rowIndex = -1 Then
        dvArtikelGegevens.Sort = "art_Verkort_Artikelnr"
        rowIndex = dvArtikelGegevens.Find(artikelnummer)
      End If
      If rowIndex >= 0 Then
        Dim row As DataRow = dvArtikelGegevens.Item(rowIndex).Row
        ecArtikelInfo.Artikelnummer = CType(row.Item("art_Artikelnr"), String)
        ecArtikelInfo.VerkortArtikelnummer = CType(row.Item("art_Verkort_Artikelnr"), String)
        ecArtikelInfo.Artikelgroep = CType(row.Item("art_Artikelgroep"), Integer)
        ecArtikelInfo.InternArtikelnummerLeverancier = CType(row.Item("art_InternArtikelnr"), Integer)
        ecArtikelInfo.Omschrijving = CType(row.Item("art_Omschrijving"), String)
        ' Both extra description parts are joined with a space and trimmed, so a missing second
        ' part leaves no trailing space.
        ecArtikelInfo.AanvullendeOmschrijving = String.Format("{0} {1}", row.Item("art_AanvOmschrijving1"), row.Item("art_AanvOmschrijving2")).Trim
        ecArtikelInfo.Kourantheidscode = CType(row.Item("art_Kourantheidskode"), String)

        ecArtikelInfo.Breedte = CType(row.Item("art_Breedte"), Double)
        ecArtikelInfo.Gewicht = CType(row.Item("art_Gewicht"), Double)
        ecArtikelInfo.Hoogte = CType(row.Item("art_Hoogte"), Integer)
        ecArtikelInfo.Lengte = CType(row.Item("art_Lengte"), Double)

        ecArtikelInfo.Verkoopprijs = CType(row.Item("art_Verkoopprijs"), Double)

        row = Nothing

        ' The stock rows are filtered by the intern number just read. ToTable copies only the
        ' filtered rows, and each one adds a per-branch entry and its amount to the Decimal total.
        dvVoorraadGegevens.RowFilter = String.Format("InternArtikelnr = {0}", ecArtikelInfo.InternArtikelnummerLeverancier)

        For Each vRow As DataRow In dvVoorraadGegevens.ToTable.Rows
          ecArtikelInfo.VoorraadPerFiliaal.Add(CType(vRow.Item("Filiaal"), Integer),
                                               CType(vRow.Item("Voorraad"), Double))
          voorraadTotaal += CType(vRow.Item("Voorraad"), Decimal)
        Next

        ecArtikelInfo.VoorraadTotaal = voorraadTotaal

        rowIndex = dvPrijsGegevens.Find(ecArtikelInfo.InternArtikelnummerLeverancier)
        If rowIndex >= 0 Then
          Dim dRow As DataRow = dvPrijsGegevens.Item(rowIndex).Row

          ' Val parses the ToString text and yields 0 for an empty or DBNull value. It reads only
          ' a period as the decimal separator.
          ecArtikelInfo.BrutoPrijs = Val(dRow.Item("BrutoPrijs").ToString)
          ecArtikelInfo.KortingsPercentage = Val(dRow.Item("KortingsPercentage").ToString)
          ecArtikelInfo.KortingsCode = CType(dRow.Item("KortingsCode"), String)
          ecArtikelInfo.NettoPrijs = Val(dRow.Item("NettoPrijs").ToString)

          dRow = Nothing
        End If
      End If

      Return ecArtikelInfo
    End Function

    Public Shared Function GetInfoExt(context As EcContext,
                                      serviceUrl As String,
                                      appID As Integer,
                                      appSecret As String,
                                      userName As String,
                                      userPassword As String,
                                      artikelNr As String,
                                      artikelGroep As Integer,
                                      aantal As Double,
                                      filiaalNr As Integer,
                                      extraParameters As String) As EcArtikelInfo

      ' Using disposes the proxy on every path, including the early return.
      Using webshopProxy As New WebShopInterface

        ' With an empty URL, the proxy keeps its own default Url.
        If Not String.IsNullOrEmpty(serviceUrl) Then webshopProxy.Url = serviceUrl

        ' The request item has the form "A{artikelNr};{group};{quantity}", so article "1234",
        ' group 0 and quantity 2 give "A1234;0;2". The quantity is formatted with the current
        ' culture. DecompressDataset returns Nothing on failure, which leads to the final Return
        ' Nothing.
        Dim ds As DataSet = elZip.DecompressDataset(webshopProxy.GetItemInfoCompleteExCompressed(appID, appSecret, userName, userPassword, filiaalNr, String.Format("A{0};{1};{2}", artikelNr, artikelGroep, aantal), extraParameters))
        If ds IsNot Nothing Then

          'alternatieve artikelen
          Dim rValue As EcArtikelInfo = FillEcArtikelInfoFromDataTable(context, artikelNr, ds.Tables("ArtikelGegevens"), ds.Tables("VoorraadGegevens"), ds.Tables("PrijsGegevens"))
          If ds.Tables("AlternatieveArtikelen") IsNot Nothing Then
            Dim alternatieveArtikelenInfo As New DataView(ds.Tables("AlternatieveArtikelen"))
            alternatieveArtikelenInfo.Sort = "InternArtikelnr"
            ' Only alternative rows whose InternArtikelnr equals the main article's intern number
            ' are kept.
            alternatieveArtikelenInfo.RowFilter = String.Format("InternArtikelnr = {0}", rValue.InternArtikelnummerLeverancier)
            Using dvAlternatieveArtikelen As DataView = alternatieveArtikelenInfo
              For Each row As DataRow In dvAlternatieveArtikelen.ToTable.Rows
                ' Each alternative is resolved through the intern-number overload, which can add
                ' Nothing when the alternative is absent from ArtikelGegevens.
                rValue.AlternatieveArtikelen.Add(FillEcArtikelInfoFromDataTable(context,
                                                                                CType(row.Item("AlternatiefInternArtikelnr"), Integer),
                                                                                ds.Tables("ArtikelGegevens"),
                                                                                ds.Tables("VoorraadGegevens"),
                                                                                ds.Tables("PrijsGegevens")))
              Next
            End Using
          End If

          Return rValue
        End If
      End Using

      Return Nothing
    End Function

    Public Shared Function GetInfo(context As EcContext,
                                   artikelNr As String,
                                   filiaalNr As Integer) As EcArtikelInfo
      ' Uses app ID 1 and an empty URL with group 0 and quantity 0, so only the article number and
      ' branch vary.
      Return GetInfoExt(context, "", 1, "APP_SECRET_PLACEHOLDER", "uid1", "PASSWORD_PLACEHOLDER", artikelNr, 0, 0, filiaalNr, String.Empty)
    End Function

    Public Event PropertyChanged(sender As Object, e As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged
    Private Sub NotifyPropertyChanged(info As String)
      RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
    End Sub
    Private Sub NotifyPropertyChanged(method As System.Reflection.MethodBase)
      ' Takes the text after the first underscore, so "set_Omschrijving" raises "Omschrijving". A
      ' name without an underscore throws.
      RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(method.Name.Split("_"c)(1)))
    End Sub
  End Class
End Namespace
