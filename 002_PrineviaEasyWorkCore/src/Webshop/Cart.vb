' Models a webshop cart as plain property classes: Cart owns a list of CartArticle lines, and each
' line groups its key, price and optional vehicle data in separate classes. AddArtikel is the only
' method with logic. It converts one Artikel into a CartArticle and appends it, creating the list
' on first use.
Imports System.Collections.Generic
Imports System.Linq
Imports Prinevia.EasyCore.Types

Namespace Webshop
Public Class Cart
  Public Property CartId() As Integer?

  Public Property CartArticles() As List(Of CartArticle)

  Public Property OrderNumber() As String

  Public Property Remark() As String

  Public Property ShippingMethod() As String

  Public Sub AddArtikel(artikel As Artikel, Optional ByVal kenteken As String = "", Optional ByVal autoMerkType As String = "")
    ' CartArticles starts as Nothing, so the list is created here on the first add. Later calls
    ' append, and adding the same Artikel twice gives two lines.
    If Me.CartArticles Is Nothing Then
      Me.CartArticles = New List(Of CartArticle)
    End If

    Dim newArticle As New CartArticle
    ' CInt rounds half to even, so an Aantal of 2.5 becomes 2 and 3.5 becomes 4.
    newArticle.Amount = CInt(artikel.Aantal)
    newArticle.ArticleDescription = artikel.Omschrijving
    newArticle.ArticleKeyInfo = New CartArticleKeyInfo
    newArticle.ArticleKeyInfo.ArticleNr = artikel.Artikelnr
    newArticle.ArticleKeyInfo.Brand = artikel.Merk

    If Not String.IsNullOrEmpty(artikel.InternArtikelnrLeverancier) Then
      ' A value containing a pipe is split, and its first part is parsed as FourceGroupId: "12|X"
      ' gives 12 and an empty WsArticleId. Split always returns at least two parts here, and a
      ' non-numeric first part such as "|X" makes Integer.Parse throw. Without a pipe, the whole
      ' value becomes WsArticleId. An empty value leaves both unset.
      If artikel.InternArtikelnrLeverancier.Contains("|") Then
        Dim arrIntern() As String = artikel.InternArtikelnrLeverancier.Split("|"c)
        If arrIntern.Count > 1 Then
          newArticle.ArticleKeyInfo.FourceGroupId = Integer.Parse(arrIntern(0))
        End If
        newArticle.ArticleKeyInfo.WsArticleId = ""
      Else
        newArticle.ArticleKeyInfo.WsArticleId = artikel.InternArtikelnrLeverancier
      End If
    End If

    ' Net takes Nettoprijs and Retail takes Brutoprijs. Gross and Contribution are not filled, so
    ' they keep 0 and Nothing.
    newArticle.PriceInfo = New CartArticlePriceInfo
    newArticle.PriceInfo.Net = artikel.Nettoprijs
    newArticle.PriceInfo.Retail = artikel.Brutoprijs

    ' VehicleInfo stays Nothing unless a registration or a name was passed.
    If Not String.IsNullOrEmpty(kenteken) OrElse Not String.IsNullOrEmpty(autoMerkType) Then
      newArticle.VehicleInfo = New CartVehicleInfo With {.RegistrationCode = kenteken, .Name = autoMerkType}
    End If

    Me.CartArticles.Add(newArticle)


  End Sub

End Class

Public Class CartArticle

  Public Property Amount() As Integer

  Public Property CartArticleId() As String

  Public Property VehicleInfo() As CartVehicleInfo

  Public Property ArticleKeyInfo() As CartArticleKeyInfo

  Public Property PriceInfo() As CartArticlePriceInfo

  Public Property ArticleDescription() As String

  Public Property Remark() As String

End Class

Public Class CartArticleKeyInfo

  ''' <summary>
  ''' Int32
  ''' </summary>
  Public Property RequestAmount() As Integer?

  Public Property Source() As String

  Public Property WsArticleId() As String

  Public Property ArticleNr() As String

  Public Property EanNr() As String

  ''' <summary>
  ''' Int32
  ''' </summary>
  Public Property BrandId() As Integer?

  Public Property Brand() As String

  ''' <summary>
  ''' Int32
  ''' </summary>
  Public Property GenericArticleId() As Integer?

  ''' <summary>
  ''' Int32
  ''' </summary>
  Public Property FourceGroupId() As Integer?

  Public Property UsageNr() As String
End Class

Public Class CartArticlePriceInfo
  'decimal	
  Public Property Gross() As Decimal

  'decimal	
  Public Property Net() As Decimal

  'decimal	
  Public Property Retail() As Decimal

  ''' <summary>
  ''' decimal?
  ''' </summary>
  Public Property Contribution() As Decimal?

End Class

Public Class CartVehicleInfo
  Public Property Name() As String

  Public Property RegistrationCode() As String

  ''' <summary>
  ''' Nullable(Int32)
  ''' </summary>
  Public Property KTypeId() As Integer?

  Public Property HBaseVehicleId() As String
End Class
End Namespace
