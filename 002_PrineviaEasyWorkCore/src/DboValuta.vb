Imports Prinevia.QuickORM
Imports Prinevia.Common

Public Class DboValuta

    ''' <summary>
    ''' Geef de koers van de opgegeven valuta.
    ''' </summary>
    ''' <param name="connectionString">De connectiestring voor de huidige gebruiker.</param>
    ''' <param name="isoCode">De ISO code van de valuta waarvan de koers moet worden opgevraagd.</param>
    ''' <returns>Koers in euro's of -1 wanneer de valuta niet gevonden is.</returns>
    Public Shared Function GetKoers(ByVal connectionString As String, ByVal isoCode As String) As Double
        Dim Sql As String = "select * from Valuta where val_Isocode = @isoCode"
        Dim sqlCommand As New ExtSqlCommand(Sql) With {.ConnectionString = connectionString}
        ' A Nothing isoCode throws on Trim. Surrounding spaces are removed, so " USD " matches
        ' "USD". Only the first matching row is used.
        sqlCommand.AddSqlParameter("@isoCode", isoCode.Trim)
        Dim dataRow As DataRow = sqlCommand.GetFirstDataRow()
        If dataRow IsNot Nothing Then
          Return EwAlgemeen.EigenRound(CDbl(dataRow("val_Koers")), 2)
        End If
        ' Callers must test for -1 before using the result as a rate.
        Return -1 'Ingevoerde valuta-code niet gevonden. 
    End Function
End Class
