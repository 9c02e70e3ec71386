Imports Prinevia.EasyWork.Business.Models

''' <summary>
''' 024's ArtikelStandaard (the defaults of an article group), fetched by connection string.
''' </summary>
Public Class DboArtikelStandaardRow
    Inherits ArtikelStandaard

    Public Overloads Shared Function GetArtikelStandaard(connectionString As String, artikelgroep As Integer) As DboArtikelStandaardRow
        ' The session is disposed when the Using block ends, including on the early Nothing
        ' return.
        Using session = New Prinevia.Common.Data.SqlSessionFactory(connectionString).OpenSession()
            Dim std As ArtikelStandaard = GetByArtikelgroep(session, artikelgroep)
            ' When the group has no defaults, the caller gets Nothing rather than an empty row.
            If std Is Nothing Then Return Nothing
            Dim rv As New DboArtikelStandaardRow
            ' Each public property of ArtikelStandaard is copied from the fetched instance, so the
            ' result carries the same values as the derived type.
            For Each p In GetType(ArtikelStandaard).GetProperties()
                p.SetValue(rv, p.GetValue(std))
            Next
            Return rv
        End Using
    End Function

End Class
