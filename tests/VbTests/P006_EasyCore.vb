' Tests of part 006 PrineviaEasyCore.
Imports Prinevia.EasyCore
Imports Prinevia.EasyCore.EasyInterface
Imports Prinevia.EasyCore.EasyLib
Imports Xunit

Public Class P006_EasyCore_Webshop
    Implements IClassFixture(Of ServicesFixture)

    Private ReadOnly m_url As String

    Public Sub New(services As ServicesFixture)
        m_url = services.Url & "/WebShopInterface.asmx"
    End Sub

    Private Function Info(artikelnr As String, Optional groep As Integer = 0) As EcArtikelInfo
        Return EiEasyTradeArtikelInfo.GetInfoExt(New EcContext, m_url, 1, "s", "u", "p", artikelnr, groep, 1, 1, "")
    End Function

    <Fact>
    Public Sub J006_1_ArticleInfoWithPricesStockAndAlternatives()
        Dim ai = Info("OF-1234")
        Assert.Equal("OF-1234", ai.Artikelnummer)
        Assert.Equal("Schroeffilter M20x1.5", ai.AanvullendeOmschrijving)
        Assert.Equal(9.3, ai.NettoPrijs, 2)
        Assert.Equal(6.5D, ai.VoorraadTotaal)
        Assert.Equal(2.5, ai.VoorraadPerFiliaal(2))
        Assert.Equal({"OF-1235", "OF-9000"}, ai.AlternatieveArtikelen.Select(Function(a) a.Artikelnummer))
    End Sub

    <Fact>
    Public Sub UnknownArticleGivesEmptyInfoAndShortNumberOrGroupSelect()
        Dim unknown = Info("ZZ-999")
        Assert.Null(unknown.Artikelnummer)
        Assert.Empty(unknown.AlternatieveArtikelen)
        Assert.Equal("RS-400", Info("RS400").Artikelnummer)
        Assert.Null(Info("RS-400", 12).Artikelnummer)
    End Sub

    <Fact>
    Public Sub ZipRoundTripIsAsciiAndBadDataGivesNothing()
        Dim ds As New DataSet
        ds.Tables.Add("T").Columns.Add("Naam")
        ds.Tables(0).Rows.Add("Café")
        Dim back = elZip.DecompressDataset(elZip.CompressDataset(ds))
        Assert.Equal("Caf?", back.Tables("T").Rows(0)(0))
        Assert.Null(elZip.DecompressDataset(New Byte() {1, 2, 3}))
    End Sub

    <Fact>
    Public Sub DocumentTypeFromExtension()
        Assert.Equal(EcDocumentTypes.DocumentTypes.Acrobat, EcDocumentTypes.fileExtentionToDocType(".PDF"))
        Assert.Equal(EcDocumentTypes.DocumentTypes.docx, EcDocumentTypes.fileExtentionToDocType("docx"))
        Assert.Equal(EcDocumentTypes.DocumentTypes.Geen, EcDocumentTypes.fileExtentionToDocType(".xyz"))
        Assert.Equal(EcDocumentTypes.EditorTypes.Workbook, EcDocumentTypes.getEditorType(EcDocumentTypes.DocumentTypes.csv))
        Assert.Equal(EcDocumentTypes.EditorTypes.Unknwon, EcDocumentTypes.getEditorType(EcDocumentTypes.DocumentTypes.Geen))
    End Sub

End Class
