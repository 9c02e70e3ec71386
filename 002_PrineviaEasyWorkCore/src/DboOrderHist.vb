''' <summary>
''' Shared query helpers that each build a QuickORM command, bind their inputs as named SQL
''' parameters, and run it against the given connection string. The methods either return a
''' DataTable of results or return one stored PDF as a Base64 string. They share no state.
''' </summary>
Public Class DboOrderHist
    Public Shared Function GetFacturenVoorKlant(ByVal connectionString As String, ByVal klantnr As Integer,
                                    ByVal datumBegin As Date, ByVal datumEind As Date) As DataTable

        ' The SQL text comes from the resource file, and the three named parameters must match the
        ' placeholders in that text.
        Dim cmd As New Prinevia.QuickORM.ExtSqlCommand(My.Resources.SqlStatements.GetFacturenVoorKlant)
        cmd.ConnectionString = connectionString
        cmd.AddSqlParameter("@datumBegin", datumBegin)
        cmd.AddSqlParameter("@datumEind", datumEind)
        cmd.AddSqlParameter("@klantnr", klantnr)
        Return cmd.GetDataTable
    End Function

    Public Shared Function GetFactuurPDF(ByVal connectionString As String, ByVal klantnr As Integer, ByVal faktuurnr As Integer) As String

        Dim cmd As New Prinevia.QuickORM.ExtSqlCommand(My.Resources.SqlStatements.GetFactuurPDF)
        cmd.ConnectionString = connectionString
        cmd.AddSqlParameter("@klantnr", klantnr)
        cmd.AddSqlParameter("@faktuurnr", faktuurnr)
        Dim dr As DataRow = cmd.GetFirstDataRow
        ' The method returns Nothing both when no row matches and when the PDF column is DBNull,
        ' so callers cannot tell those two cases apart.
        If dr Is Nothing Then Return Nothing
        If DBNull.Value.Equals(dr("ohh_pdf")) Then Return Nothing
        ' The column must hold a Byte array, or DirectCast throws. Base64 turns every 3 bytes into
        ' 4 characters, so 3,000 bytes become 4,000 characters.
        Return Convert.ToBase64String(DirectCast(dr("ohh_pdf"), Byte()))

    End Function

    Public Shared Function GetKreditNotaPerVerkoper(ByVal connectionString As String, ByVal vandaag As Date) As DataTable
        Dim cmd As New Prinevia.QuickORM.ExtSqlCommand("GetKreditNotaPerVerkoper", True)
        cmd.ConnectionString = connectionString
        cmd.AddSqlParameter("@vandaag", vandaag)
        Return cmd.GetDataTable
    End Function

    Public Shared Function GetPakbonBestand(ByVal connectionString As String, ByVal filiaalnr As Integer, ByVal pakbonnr As Integer) As String
        Dim cmd As New Prinevia.QuickORM.ExtSqlCommand(My.Resources.SqlStatements.GetPakbonBestand)
        cmd.ConnectionString = connectionString
        cmd.AddSqlParameter("@filiaalnr", filiaalnr)
        cmd.AddSqlParameter("@pakbonnr", pakbonnr)
        Dim dr As DataRow = cmd.GetFirstDataRow
        If dr Is Nothing Then Return Nothing
        ' The same two Nothing cases apply as in GetFactuurPDF.
        If DBNull.Value.Equals(dr("Opb_BestandPDF")) Then Return Nothing
        Return Convert.ToBase64String(DirectCast(dr("Opb_BestandPDF"), Byte()))
    End Function

    Public Shared Function PakbonSearch(ByVal connectionString As String, ByVal klantnr As Integer, ByVal datumVan As Date, ByVal datumTot As Date, ByVal artikelnr As String, ByVal pakbonnr As Integer, ByVal faktuurnr As Integer) As DataTable
        Dim cmd As New Prinevia.QuickORM.ExtSqlCommand("PakbonSearch", True)
        cmd.ConnectionString = connectionString
        cmd.AddSqlParameter("@klantnr", klantnr)
        cmd.AddSqlParameter("@datumVan", datumVan)
        cmd.AddSqlParameter("@datumTot", datumTot)
        ' Nothing and "" both go out as a typed VarChar(25) DBNull, so the parameter always
        ' exists. pakbonnr and faktuurnr are always sent, including when they are 0.
        If Not String.IsNullOrEmpty(artikelnr) Then
            cmd.AddSqlParameter("@artikelnr", artikelnr)
        Else
            cmd.AddSqlParameter("@artikelnr", SqlDbType.VarChar, 25, DBNull.Value)
        End If
        cmd.AddSqlParameter("@pakbonnr", pakbonnr)
        cmd.AddSqlParameter("@faktuurnr", faktuurnr)
        Return cmd.GetDataTable
    End Function
End Class
