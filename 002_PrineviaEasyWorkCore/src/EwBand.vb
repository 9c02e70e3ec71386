''' <summary>
''' Holds one tyre article with its size, prices, manufacturer, EU label values and image fields.
''' One constructor fills it from a data row and accepts either of two naming schemes for several
''' columns. Another builds a search criterion from size, speed index, category, manufacturer, mask
''' and label values. IsOk tells whether the size and manufacturer are set.
''' </summary>
Public Class EwBand
    Public Property InternArtikelnummer As Integer
    Public Property Artikelnummer As String
    Public Property Artikelgroep As Integer
    Public Property Omschrijving As String
    Public Property BrutoPrijs As Decimal
    Public Property NettoPrijs As Decimal
    Public Property Categorie As Integer
    Public Property CategorieTekst As String
    Public Property Fabrikant As String
    Public Property Breedte As Integer
    Public Property Verhouding As Integer
    Public Property Diameter As Integer
    Public Property Snelheidsaanduiding As String
    Public Property Mask As String
    Public Property Log As String
    Public Property LastUpdated As DateTime
    Public Property FuelEfficiencyClass As String
    Public Property WetGripClass As String
    Public Property RollNoiseValue As Integer 'audible noise of a tyre in decibels
    Public Property RollNoiseClass As Integer
    Public Property RunFlatTyre As EwBanden.RunFlatTyreFilter
    Public Property Leveranciernr As Integer
    Public Property Afbeelding As String
    Public Property AfbeeldingOrigineel As String

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Fills the record from a data row whose column names differ between sources. For each field
    ''' with two possible names it checks the first name and otherwise reads the second, so a row
    ''' lacking both throws. Values are assigned by implicit conversion.
    ''' </summary>
    Public Sub New(dr As DataRow)
        If dr.Table.Columns.Contains("InternArtikelnummer") Then
            InternArtikelnummer = dr("InternArtikelnummer")
        Else
            InternArtikelnummer = dr("InternArtikelnr")
        End If
        If dr.Table.Columns.Contains("Artikelnummer") Then
            Artikelnummer = dr("Artikelnummer")
        Else
            Artikelnummer = dr("Artikelnr")
        End If
        Artikelgroep = dr("Artikelgroep")
        Omschrijving = dr("Omschrijving")
        If dr.Table.Columns.Contains("Prijs") Then
            BrutoPrijs = dr("Prijs")
        Else
            BrutoPrijs = dr("Verkoopprijs")
        End If
        ' The presence of a RunFlatTyre column also decides how Categorie is read. With that
        ' column it is read as text into CategorieTekst. Otherwise it is read as a number into
        ' Categorie, and the other field stays unset.
        If dr.Table.Columns.Contains("RunFlatTyre") Then
            ' Val reads the leading number of the value, so "1" gives 1, and a value with no
            ' leading number gives 0.
            RunFlatTyre = Conversion.Val(dr("RunFlatTyre"))
            CategorieTekst = dr("Categorie")
        Else
            Categorie = dr("Categorie")
        End If
        Fabrikant = dr("Fabrikant")
        If dr.Table.Columns.Contains("Bandbreedte") Then
            Breedte = dr("Bandbreedte")
        Else
            Breedte = dr("Breedte")
        End If
        If dr.Table.Columns.Contains("VerhoudingPerc") Then
            Verhouding = dr("VerhoudingPerc")
        Else
            Verhouding = dr("Verhouding")
        End If
        If dr.Table.Columns.Contains("VelgDiameter") Then
            Diameter = dr("VelgDiameter")
        Else
            Diameter = dr("Diameter")
        End If
        Snelheidsaanduiding = dr("SnelheidsAanduiding")
        ' Image and supplier fields are read only together; without an Afbeelding column all three
        ' keep their defaults.
        If dr.Table.Columns.Contains("Afbeelding") Then
            Afbeelding = dr("Afbeelding")
            AfbeeldingOrigineel = dr("AfbeeldingOrigineel")
            Leveranciernr = dr("Leveranciernr")
        End If
        LastUpdated = dr("LastUpdated")
        '' SEF RNS RRC
        Try   'can fail if field not present
            FuelEfficiencyClass = dr("FuelEfficiencyClass")
            WetGripClass = dr("WetGripClass")
            RollNoiseValue = CInt(dr("RollNoiseValue"))
            RollNoiseClass = CInt(dr("RollNoiseClass"))
        Catch ex As Exception
            'can only happen when searching on bandnr
            FuelEfficiencyClass = ""
            WetGripClass = ""
            RollNoiseValue = 0
            RollNoiseClass = 0
        End Try
    End Sub
    ''' <summary>
    ''' Builds a search criterion rather than a stored article; the label arguments default to empty
    ''' or zero.
    ''' </summary>
    Public Sub New(ByVal bbreedte As Integer, ByVal bverhouding As Integer, ByVal bdiameter As Integer, ByVal bsnelheid As String, ByVal bcategorie As Integer, ByVal bfabrikant As String, ByVal bmask As String, Optional ByVal bfuelEfficiencyClass As String = "", Optional ByVal bwetGripClass As String = "", Optional ByVal brollNoiseValue As Integer = 0, Optional ByVal brollNoiseClass As Integer = 0) 'bs. ERI mask, indien 3 x banden te zoeken
        Breedte = bbreedte
        ' A zero ratio becomes 80, so width 155, ratio 0 and diameter 13 gives 155/80 R13.
        Verhouding = If(bverhouding = 0, 80, bverhouding)
        Diameter = bdiameter
        Snelheidsaanduiding = bsnelheid
        Categorie = bcategorie
        Fabrikant = bfabrikant
        Mask = bmask
        FuelEfficiencyClass = bfuelEfficiencyClass
        WetGripClass = bwetGripClass
        RollNoiseValue = brollNoiseValue
        RollNoiseClass = brollNoiseClass
    End Sub

    ''' <summary>
    ''' True only when width, ratio and diameter are positive and a manufacturer is set; speed
    ''' index, category and mask are not checked. And evaluates every operand rather than stopping
    ''' at the first false one.
    ''' </summary>
    Public Function IsOk() As Boolean
        Return Breedte > 0 And Verhouding > 0 And Diameter > 0 And Not String.IsNullOrEmpty(Fabrikant)
    End Function

End Class
