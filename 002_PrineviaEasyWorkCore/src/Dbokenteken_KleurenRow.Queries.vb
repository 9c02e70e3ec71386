' Looks up Kenteken_Kleuren rows by code (kenkl_ID) or by kenkl_Omschrijving, and builds a blank
' row carrying the table's columns for a new color.
Imports Prinevia.QuickORM

Partial Public Class Dbokenteken_KleurenRow


    Public Shared Function GetEmptyRow(ByVal connectionString As String) As Dbokenteken_KleurenRow

        ' TOP (0) fetches only the column schema. NewRow then gives a detached row with every
        ' table column and no data.
        Dim cmd As New ExtSqlCommand("SELECT TOP (0) * FROM Kenteken_Kleuren", False, connectionString)
        Dim dt As DataTable = cmd.GetDataTable

        'use the new row to create a row mapper object
        If dt IsNot Nothing Then
            ' The new row is not added to the table.
            Return New Dbokenteken_KleurenRow(dt.NewRow)
        End If

        Return Nothing

    End Function

    Public Shared Function GetKleur(ByVal connectionString As String, ByVal code As String) As Dbokenteken_KleurenRow
        ' A null or empty code returns Nothing without querying the database.
        If Not String.IsNullOrEmpty(code) Then
            Dim cmd As New ExtSqlCommand("SELECT TOP (1) * FROM Kenteken_Kleuren WHERE (kenkl_ID = @code)", False, connectionString)
            cmd.AddSqlParameter("code", code)
            Dim dr As DataRow = cmd.GetFirstDataRow()
            If dr Is Nothing Then
                Return Nothing
            Else
                Return New Dbokenteken_KleurenRow(dr)
            End If
        Else
            Return Nothing
        End If
    End Function

    Public Shared Function GetKleurByOmschrijving(ByVal connectionString As String, ByVal omschrijving As String) As Dbokenteken_KleurenRow
        ' The same guard applies to the description. When several rows share a description, TOP
        ' (1) with no ORDER BY returns one of them.
        If Not String.IsNullOrEmpty(omschrijving) Then
            Dim cmd As New ExtSqlCommand("SELECT TOP (1) * FROM Kenteken_Kleuren WHERE (kenkl_Omschrijving = @omschrijving)", False, connectionString)
            cmd.AddSqlParameter("@omschrijving", omschrijving)
            Dim dr As DataRow = cmd.GetFirstDataRow()
            If dr Is Nothing Then
                Return Nothing
            Else
                Return New Dbokenteken_KleurenRow(dr)
            End If
        Else
            Return Nothing
        End If
    End Function

End Class
