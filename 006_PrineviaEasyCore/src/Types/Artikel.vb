' Holds one article line with identifiers, description, net and gross price, quantities, brand,
' import and order flags, a supplier line id, extra text lines and a delivery date. AantalBesteld
' derives the ordered quantity from the Bestellen flag.
Imports System.Data.SqlTypes

Namespace Types

Public Class Artikel
    Public Property Artikelnr As String = ""            'Kan overschreven worden bij Importeren
    Public Property Artikelgroep As Integer

    Public Property InternArtikelnrEW As Integer = -1   'Bij Importeren gevuld
    Public Property InternArtikelnrLeverancier As String    'Voor export
    Public Property Omschrijving As String = ""
    Public Property Nettoprijs As Decimal
    Public Property Brutoprijs As Decimal
    Public Property Aantal As Decimal
    Public Property AantalBeschikbaar As Decimal
    Public Property Merk As String = ""                     'Nodig voor importeren
    Public Property Importeren As Boolean       'Kan met Bestellen overschreven worden
    Public Property Bestellen As Boolean        'Kan Importeren overschrijven
    Public ReadOnly Property AantalBesteld As Decimal
        Get
            ' Only an article marked Bestellen counts as ordered, so Aantal 5 gives 5, otherwise
            ' 0.
            Return If(Bestellen, Aantal, 0)
        End Get
    End Property

    Public Property RegelIdLeverancier As String = ""
    Public Property Tekstregels As New List(Of String)
    ''' <summary>
    ''' Defaults to the smallest SqlDateTime rather than Date.MinValue, which keeps it within SQL
    ''' datetime range.
    ''' </summary>
    Public Property Leverdatum As Date = CDate(SqlDateTime.MinValue)
End Class

End Namespace
