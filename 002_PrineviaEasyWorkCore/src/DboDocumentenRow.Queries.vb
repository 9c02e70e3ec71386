' Loads, creates, deletes and saves rows of the Documenten table by link id and document id, and
' adds two derived read-only values. The Get/Create active-record methods return a mapper that
' holds the ExtDataSet it was read from, so UpdateActiveRecord can later write changes or insert a
' new row through that same set. The overloads that take a connection string open an ExtDbContext
' and delegate to the IDbContext overloads. Category descriptions come from a DocumentCategorie
' table kept in a shared field.
Imports Prinevia.QuickORM

Partial Public Class DboDocumentenRow
    Public Property Connectionstring As String = ""
    Public Property ActiveDataSet As ExtDataSet = Nothing

    Shared m_DTDocumentCategorie As DataTable = Nothing

    ''' <summary>
    ''' Returns Nothing when no row matches both ids. The returned mapper has no ActiveDataSet, so
    ''' UpdateActiveRecord returns False for it.
    ''' </summary>
    Public Shared Function GetDocument(ByVal connectionString As String, ByVal linkId As Guid, ByVal documentId As Integer) As DboDocumentenRow
        Dim cmd As New ExtSqlCommand("SELECT TOP (1) * FROM Documenten WHERE (doc_LinkID = @linkid) and (doc_ID = @documentId)", False, connectionString)
        cmd.AddSqlParameter("linkId", linkId)
        cmd.AddSqlParameter("documentId", documentId)
        Dim dr As DataRow = cmd.GetFirstDataRow
        If dr Is Nothing Then
            Return Nothing
        Else
            Return New DboDocumentenRow(dr)
        End If
    End Function

    ''' <summary>
    ''' Returns the row flagged doc_HoofdDocument = 1 for the link id. There is no ORDER BY, so if
    ''' several rows carry the flag, the one returned is whichever the server yields first.
    ''' </summary>
    Public Shared Function GetHoofdDocument(ByVal connectionString As String, ByVal linkId As Guid) As DboDocumentenRow
        Dim cmd As ExtSqlCommand = ExtSqlCommand.CreateWithParams("SELECT TOP (1) * FROM Documenten WHERE (doc_LinkID = @p0) AND (doc_HoofdDocument = 1)", linkId)
        cmd.ConnectionString = connectionString
        Dim dr As DataRow = cmd.GetFirstDataRow
        If dr Is Nothing Then
            Return Nothing
        Else
            Return New DboDocumentenRow(dr)
        End If
    End Function

    ''' <summary>
    ''' Returns True only when at least one row was removed, so a missing document gives False
    ''' rather than an error.
    ''' </summary>
    Public Shared Function DeleteDocument(ByVal connectionString As String, ByVal linkId As Guid, ByVal documentId As Integer) As Boolean
        Dim cmd As New ExtSqlCommand("DELETE FROM Documenten WHERE (doc_LinkID = @linkid) and (doc_ID = @documentId)", False, connectionString)
        cmd.AddSqlParameter("linkId", linkId)
        cmd.AddSqlParameter("documentId", documentId)
        Return cmd.ExecuteNonQuery > 0
    End Function

    ''' <summary>
    ''' Removes every document of the link id. False means nothing matched.
    ''' </summary>
    Public Shared Function DeleteDocumentsForLinkID(ByVal connectionString As String, ByVal linkId As Guid) As Boolean
        Dim cmd As New ExtSqlCommand("DELETE FROM Documenten WHERE (doc_LinkID = @linkid)", False, connectionString)
        cmd.AddSqlParameter("linkId", linkId)
        Return cmd.ExecuteNonQuery > 0
    End Function

    Public Shared Function GetActiveRecord(ByVal connectionString As String, ByVal linkId As Guid, ByVal documentId As Integer) As DboDocumentenRow
        Return GetCreateActiveRecord(connectionString, linkId, documentId, False)
    End Function

    ''' <summary>
    ''' Passes documentId -1 with allowCreateNew. Unless a row with doc_ID -1 exists for the link
    ''' id, this builds a new row with a fresh sequence number.
    ''' </summary>
    Public Shared Function CreateActiveRecord(ByVal connectionString As String, ByVal linkId As Guid) As DboDocumentenRow
        Return GetCreateActiveRecord(connectionString, linkId, -1, True)
    End Function

    Public Shared Function GetCreateActiveRecord(ByVal connectionString As String, ByVal linkId As Guid, ByVal documentId As Integer, ByVal allowCreateNew As Boolean) As DboDocumentenRow
        Dim result As DboDocumentenRow
        ' The context lives only for the lookup. The returned mapper holds the ExtDataSet for
        ' UpdateActiveRecord.
        Using db As New ExtDbContext(connectionString)
            result = GetCreateActiveRecord(db, linkId, documentId, allowCreateNew)
        End Using
        Return result
    End Function

    Public Shared Function CreateActiveRecord(ByVal db As IDbContext, ByVal linkId As Guid) As DboDocumentenRow
        Return GetCreateActiveRecord(db, linkId, -1, True)
    End Function

    ''' <summary>
    ''' There are three outcomes: an existing row, a new detached row, or Nothing. Example: linkId X
    ''' with documentId 5 and no match returns Nothing when allowCreateNew is False. When it is
    ''' True, it returns a new row whose doc_ID comes from the DocumentBeheernr sequence, not 5.
    ''' </summary>
    Public Shared Function GetCreateActiveRecord(ByVal db As IDbContext, ByVal linkId As Guid, ByVal documentId As Integer, ByVal allowCreateNew As Boolean) As DboDocumentenRow
        Dim result As DboDocumentenRow = Nothing
        Dim ds As ExtDataSet = db.GetExtDataSet("SELECT TOP (1) * FROM Documenten WHERE (doc_LinkID = @p0) and (doc_ID = @p1)", linkId, documentId)
        If ds IsNot Nothing AndAlso ds.Tables(0) IsNot Nothing Then
            ' With an empty Guid and allowCreateNew, the new row gets a fresh link id.
            If linkId <> Guid.Empty Then
                ' Only this branch calls FillDefaultSQLValues; a row created for an empty link id
                ' further down skips it.
                ExtSqlGlobalFunctions.FillDefaultSQLValues(ds.Tables(0), "Documenten", db)
                If ds.Tables(0).Rows.Count = 0 AndAlso allowCreateNew Then
                    result = New DboDocumentenRow(ds.Tables(0).NewRow())
                    result.ActiveDataSet = ds
                    result.doc_LinkID = linkId
                    result.doc_ID = EwVolgnummer.GetVolgnummer(db, "DocumentBeheernr")
                ElseIf ds.Tables(0).Rows.Count > 0 Then
                    result = New DboDocumentenRow(ds.Tables(0).Rows(0))
                    result.ActiveDataSet = ds
                End If
            ElseIf allowCreateNew Then
                ' With Guid.Empty, any row the query found is ignored. Without allowCreateNew the
                ' result is Nothing.
                result = New DboDocumentenRow(ds.Tables(0).NewRow())
                result.ActiveDataSet = ds
                result.doc_LinkID = Guid.NewGuid
                result.doc_ID = EwVolgnummer.GetVolgnummer(db, "DocumentBeheernr")
            End If
        End If
        Return result
    End Function

    Public Function UpdateActiveRecord() As Boolean
        Dim result As Boolean = False
        If ActiveDataSet IsNot Nothing Then
            Try
                ' Rows made by NewRow are Detached. Adding them to the table first lets Update
                ' insert them, while rows loaded from the set are already attached and are updated
                ' in place.
                If LinkedDataRow.RowState = DataRowState.Detached Then
                    ActiveDataSet.Tables(0).Rows.Add(LinkedDataRow)
                End If

                ' An exception from adding or saving leaves result False, so callers learn of a
                ' failure only through the return value.
                ActiveDataSet.Update()
                result = True
            Catch ex As Exception

            End Try
        End If
        Return result
    End Function

    Public ReadOnly Property doc_CategorieOmschrijving As String
        Get
            Dim result As String = ""
            If Not String.IsNullOrEmpty(Connectionstring) Then
                ' The category table is loaded once into a Shared field and reused by every
                ' instance after that. It uses the connection string of whichever instance reads
                ' it first.
                If m_DTDocumentCategorie Is Nothing Then
                    m_DTDocumentCategorie = New ExtSqlCommand("SELECT * FROM DocumentCategorie ORDER BY docc_Omschrijving", False, Connectionstring).GetDataTable
                End If
                If m_DTDocumentCategorie IsNot Nothing AndAlso m_DTDocumentCategorie.Rows IsNot Nothing Then
                    ' Linear search by docc_ID. Returns "" when doc_Categorie matches no category.
                    For Each dr As DataRow In m_DTDocumentCategorie.Rows
                        If CType(dr("docc_ID"), Integer) = doc_Categorie Then
                            result = dr("docc_Omschrijving").ToString
                            Exit For
                        End If
                    Next
                End If
            End If
            Return result
        End Get
    End Property

    Public ReadOnly Property DocumentType As EasyCore.EcDocumentTypes.DocumentTypes
        Get
            ' The stored extension is used first; the doc_Extentie setter keeps it without dots
            ' and in upper case, e.g. "PDF". The fallback passes GetExtension's dotted form
            ' instead, e.g. ".pdf" for "report.pdf".
            If Not String.IsNullOrEmpty(doc_Extentie) Then
                Return EasyCore.EcDocumentTypes.fileExtentionToDocType(doc_Extentie)
            Else
                Return EasyCore.EcDocumentTypes.fileExtentionToDocType(IO.Path.GetExtension(doc_Bestandsnaam))
            End If
        End Get
    End Property



End Class
