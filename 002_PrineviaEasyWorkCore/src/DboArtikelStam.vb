Imports Prinevia.QuickORM

''' <summary>
''' Super class for all 'Standard' stuff regarding ArtikelStam
''' </summary>
Public Class DboArtikelStam

  ''' <summary>
  ''' Gets a record from ArtikelStam
  ''' </summary>
  Shared Function GetInternArtikelInfo(connectionString As String, artikelnummer As String) As DataTable
    Dim csr = New ExtSqlCommand(My.Resources.SqlStatements.GetInternArtikelInfo)
    csr.ConnectionString = connectionString
    csr.AddSqlParameter("@artikelnummer", artikelnummer)
    ' The shortened form from GenereerVerkortNummer is passed next to the number as entered, so
    ' the statement receives both variants.
    csr.AddSqlParameter("@artikelnummerVerkort", EwAlgemeen.GenereerVerkortNummer(artikelnummer))
    Return csr.GetDataTable
  End Function

End Class
