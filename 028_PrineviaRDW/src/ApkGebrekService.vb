' Loads the defect hierarchy from the database into one flat list of tree nodes, links it,
' searches it and writes it back. GetGebrekTreeFromDb builds nodes from both tables and then sets
' ParentNode and ChildNodes by matching each node's ParentNodeId to another node's NodeId. The
' search methods take that linked list and return the matching nodes together with their ancestors
' and filtered descendants, then drop category nodes that have no defect beneath them.
' BewaarGebrekInfo and BewaarGebrekNiveau update one record and insert it when nothing was
' updated. BewaarGebreken replaces both tables inside a single transaction.
Imports Prinevia.QuickORM

Public Class ApkGebrekService

  ''' <summary>
  ''' Set on each command before it runs, because the commands are created without a connection.
  ''' </summary>
  Private _ConnectionString As String

  Public Sub New(ByVal connectionString As String)
    _ConnectionString = connectionString
  End Sub

  ''' <summary>
  ''' Returns category nodes and defect nodes side by side in one list, with parent and child links
  ''' set on the same instances.
  ''' </summary>
  Public Function GetGebrekTreeFromDb() As List(Of ApkGebrekTreeNode)
    Dim result As New List(Of ApkGebrekTreeNode)

    ' Maak de niveau-nodes
    Dim qNiveau As New ExtSqlCommand("SELECT * FROM ApkGebrekNiveau")
    qNiveau.ConnectionString = _ConnectionString
    Using dtNiveau As DataTable = qNiveau.GetDataTable
      For Each row As DataRow In dtNiveau.Rows
        Dim niveau As ApkGebrekNiveau = ApkGebrekNiveau.CreateFromDataRow(row)
        result.Add(ApkGebrekTreeNode.CreateFromNiveau(niveau))
      Next
    End Using

    ' Maak de gebrek-nodes
    Dim qInfo As New ExtSqlCommand("SELECT * FROM ApkGebrekInfo")
    qInfo.ConnectionString = _ConnectionString
    Using dtInfo As DataTable = qInfo.GetDataTable
      For Each row As DataRow In dtInfo.Rows
        Dim info As ApkGebrekInfo = ApkGebrekInfo.CreateFromDataRow(row)
        result.Add(ApkGebrekTreeNode.CreateFromGebrekInfo(info))
      Next
    End Using

    ' Zoek de parent-child relaties uit de id's
    '  1. tussen de Niveau items
    '  2. de relatie tussen de niveau items en de gebrek items
    For Each node In result
      ' Stays Nothing when no node's NodeId equals this ParentNodeId. SingleOrDefault throws if
      ' two nodes share that NodeId. Each node scans the whole list twice, so n nodes cost about
      ' 2n² comparisons.
      node.ParentNode = result.Where(Function(parent) parent.NodeId = node.ParentNodeId).SingleOrDefault
      ' Built from the same list as ParentNode, so walking down and walking back up reach the same
      ' objects.
      node.ChildNodes = result.Where(Function(child) child.ParentNodeId = node.NodeId).ToList
    Next

    Return result
  End Function

  ''' <summary>
  ''' The public search entry point; it passes every argument through to SearchGebrekTreeNieuw.
  ''' </summary>
  Public Function SearchGebrekTree(ByVal treeNodes As List(Of ApkGebrekTreeNode), voertuigsoort As ApkGebrekVoertuigsoort, isGoedkeur As Boolean, datum As Date, Optional zoektekst As String = Nothing) As List(Of ApkGebrekTreeNode)
    Return SearchGebrekTreeNieuw(treeNodes, voertuigsoort, isGoedkeur, datum, zoektekst)
  End Function

  ''' <summary>
  ''' Checks each node in three ways: does it match the search itself, does an ancestor match it, or
  ''' does a descendant match it. It then drops category nodes that have no defect below them.
  ''' </summary>
  Public Function SearchGebrekTreeOud(ByVal treeNodes As List(Of ApkGebrekTreeNode), voertuigsoort As ApkGebrekVoertuigsoort, isGoedkeur As Boolean, datum As Date, Optional zoektekst As String = Nothing) As List(Of ApkGebrekTreeNode)
    Dim sw As New Stopwatch
    ' Stap 1: verzamel alle nodes die voldoen aan een of meerdere zoekvoorwaarden.
    Dim filter As New ApkGebrekZoekfilter(voertuigsoort, isGoedkeur, datum, zoektekst)
    ' A deferred query: each Contains call below runs FilterMetZoektekst again, over the nodes up
    ' to the first hit.
    Dim threadSafeResults = treeNodes.Where(Function(node) filter.FilterMetZoektekst(node))
    '
    ' Stap 2: Verzamel alle treeNodes die voldoen aan en hun ouders
    Dim resultNodes As New List(Of ApkGebrekTreeNode)
    For Each treeNode In treeNodes
      Dim isNodeOfParentNodeOK As Boolean = False
      '
      ' Stap 1: Kijk of de treeNode zelf OK is
      sw.Start()
      If threadSafeResults.Contains(treeNode) Then isNodeOfParentNodeOK = True
      sw.Stop()
      Trace.WriteLine($"{sw.Elapsed.TotalMilliseconds:f2}ms stap 1")
      sw.Reset()
      '
      ' Stap 2: Kijk of één van de ouders ook OK is
      sw.Start()
      If isNodeOfParentNodeOK = False Then
        Dim parent = treeNode.ParentNode
        Do While parent IsNot Nothing AndAlso Not isNodeOfParentNodeOK
          ' Keeps a node because of its ancestor only when that ancestor matched the search text
          ' and the node itself passes Filter. The loop stops at the first ancestor that
          ' qualifies.
          If threadSafeResults.Contains(parent) And filter.Filter(treeNode) Then isNodeOfParentNodeOK = True
          ' Stap naar de pointer van de hoofd/sub -niveau
          parent = parent.ParentNode
        Loop
      End If
      sw.Stop()
      Trace.WriteLine($"{sw.Elapsed.TotalMilliseconds:f2}ms stap 2")
      sw.Reset()
      '
      ' Stap 3: Kijk of één van de geneste children ook OK is
      sw.Start()
      If isNodeOfParentNodeOK = False Then
        ' Only descendants that GetAllChildren returns under the filter are checked, and one match
        ' among them is enough.
        For Each nestedChild In treeNode.GetAllChildren(filter)
          If threadSafeResults.Contains(nestedChild) Then isNodeOfParentNodeOK = True
        Next
      End If
      sw.Stop()
      Trace.WriteLine($"{sw.Elapsed.TotalMilliseconds:f2}ms stap 3")
      sw.Reset()
      '
      ' Als één van de stappen is geslaagd, voeg deze node dan toe aan de resultaatlijst
      sw.Start()
      ' The result keeps the order of treeNodes.
      If isNodeOfParentNodeOK Then resultNodes.Add(treeNode)
    Next
    '
    ' Stap 3: verwijder alle "lege" takken (takken met alleen Parent-nodes en geen resultaat of geneste children)
    Dim cleanResultNodes As New List(Of ApkGebrekTreeNode)
    For Each parentNode In resultNodes
      Dim isCleanNode As Boolean = True
      If parentNode.GebrekInfo Is Nothing Then
        ' The node is an Apk Gebrek and will give result, otherwise it's a Gebrek-Niveau (Hoofd-Categorie) where the recursive children will give result
        If parentNode.GetAllChildren(filter).Where(Function(n) n.GebrekInfo IsNot Nothing).Count = 0 Then isCleanNode = False
      End If
      If isCleanNode Then cleanResultNodes.Add(parentNode)
    Next
    Return cleanResultNodes
  End Function


  ''' <summary>
  ''' Starts from the direct matches, adds each match's ancestors and filtered descendants, then
  ''' removes category nodes with no defect below them.
  ''' </summary>
  Public Function SearchGebrekTreeNieuw(ByVal treeNodes As List(Of ApkGebrekTreeNode), voertuigsoort As ApkGebrekVoertuigsoort, isGoedkeur As Boolean, datum As Date, Optional zoektekst As String = Nothing) As List(Of ApkGebrekTreeNode)
    '
    ' Stap 1: verzamel alle nodes die voldoen aan een of meerdere zoekvoorwaarden.
    Dim filter As New ApkGebrekZoekfilter(voertuigsoort, isGoedkeur, datum, zoektekst)
    ' Deferred, so the filter runs once for AddRange and again for the loop that follows.
    Dim filtered = treeNodes.Where(Function(node) filter.FilterMetZoektekst(node))
    '
    ' Stap 2: Verzamel alle treeNodes die voldoen aan en hun ouders
    Dim resultNodes As New List(Of ApkGebrekTreeNode)
    ' Matches come first, in treeNodes order. Ancestors and descendants follow in the order they
    ' are found.
    resultNodes.AddRange(filtered)
    For Each node In filtered
      Dim parent = node.ParentNode
      Do While parent IsNot Nothing
        ' The Contains check stops a shared ancestor from being added again for each matching
        ' child, but every check is a linear scan of resultNodes.
        If Not resultNodes.Contains(parent) Then resultNodes.Add(parent)
        parent = parent.ParentNode
      Loop
      ' Pulls in the whole filtered subtree under a match. A category matched by text therefore
      ' brings along the defects beneath it.
      For Each child In node.GetAllChildren(filter)
        If Not resultNodes.Contains(child) Then resultNodes.Add(child)
      Next
    Next
    '
    ' Stap 3: verwijder alle "lege" takken (takken met alleen Parent-nodes en geen resultaat of geneste children)
    Dim cleanResultNodes As New List(Of ApkGebrekTreeNode)
    For Each node In resultNodes
      Dim isCleanNode As Boolean = True
      ' Example: a category found by its text with no filtered defect below it is removed here. A
      ' defect node is never removed.
      If node.GebrekInfo Is Nothing Then
        ' The node is an Apk Gebrek and will give result, otherwise it's a Gebrek-Niveau (Hoofd-Categorie) where the recursive children will give result
        If node.GetAllChildren(filter).Where(Function(n) n.GebrekInfo IsNot Nothing).Count = 0 Then isCleanNode = False
      End If
      If isCleanNode Then cleanResultNodes.Add(node)
    Next
    Return cleanResultNodes
  End Function

  ''' <summary>
  ''' Loads the entire tree from the database on every call. It returns Nothing when no node carries
  ''' GebrekInfo with this Code; the ?. skips category nodes, which have no GebrekInfo.
  ''' </summary>
  Public Function GetGebrekInfo(gebrekCode As String) As ApkGebrekInfo
    Return GetGebrekTreeFromDb().FirstOrDefault(Function(x) x.GebrekInfo?.Code = gebrekCode)?.GebrekInfo
  End Function

  ''' <summary>
  ''' Writes one defect as an upsert keyed on agi_Code: it tries an UPDATE and falls back to an
  ''' INSERT.
  ''' </summary>
  Public Sub BewaarGebrekInfo(ByVal gebrekInfo As ApkGebrekInfo)
    Dim sqlUpdate = "
      UPDATE [dbo].[ApkGebrekInfo]
         SET [agi_CodeRdw] = @p1
            ,[agi_Omschrijving] = @p2
            ,[agi_ParentCodeRdw] = @p3
            ,[agi_Artikelnummer] = @p4
            ,[agi_Voertuigsoorten] = @p5
            ,[agi_ActieBijGoedkeur] = @p6
            ,[agi_ActieBijAfkeur] = @p7
            ,[agi_DatumIngang] = @p8
            ,[agi_DatumExpiratie] = @p9
       WHERE [agi_Code] = @p0"

    Dim sqlInsert = "
      INSERT INTO [dbo].[ApkGebrekInfo]
                 ([agi_Code]
                 ,[agi_CodeRdw]
                 ,[agi_Omschrijving]
                 ,[agi_ParentCodeRdw]
                 ,[agi_Artikelnummer]
                 ,[agi_Voertuigsoorten]
                 ,[agi_ActieBijGoedkeur]
                 ,[agi_ActieBijAfkeur]
                 ,[agi_DatumIngang]
                 ,[agi_DatumExpiratie])
           VALUES
                 (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9)"

    ' Arguments bind to @p0 through @p9 in the order given, so Code must come first to land in the
    ' WHERE clause.
    Dim q As ExtSqlCommand = ExtSqlCommand.CreateWithParams(sqlUpdate, gebrekInfo.Code, gebrekInfo.CodeRdw, gebrekInfo.Omschrijving, gebrekInfo.ParentCodeRdw, gebrekInfo.Artikelnummer, gebrekInfo.Voertuigsoorten, gebrekInfo.ActieBijGoedkeur, gebrekInfo.ActieBijAfkeur, gebrekInfo.DatumIngang, gebrekInfo.DatumExpiratie)
    q.ConnectionString = _ConnectionString

    ' Zero affected rows means no row has this code, so the same values are inserted instead.
    If q.ExecuteNonQuery = 0 Then
      Dim n As ExtSqlCommand = ExtSqlCommand.CreateWithParams(sqlInsert, gebrekInfo.Code, gebrekInfo.CodeRdw, gebrekInfo.Omschrijving, gebrekInfo.ParentCodeRdw, gebrekInfo.Artikelnummer, gebrekInfo.Voertuigsoorten, gebrekInfo.ActieBijGoedkeur, gebrekInfo.ActieBijAfkeur, gebrekInfo.DatumIngang, gebrekInfo.DatumExpiratie)
      n.ConnectionString = _ConnectionString
      n.ExecuteNonQuery()
    End If
  End Sub

  Public Sub BewaarGebrekNiveau(ByVal niveau As ApkGebrekNiveau)
    Dim sqlUpdate = "
      UPDATE [dbo].[ApkGebrekNiveau]
         SET [agn_Omschrijving] = @p1
            ,[agn_ParentCodeRdw] = @p2
       WHERE [agn_CodeRdw] = @p0"

    Dim sqlInsert = "
      INSERT INTO [dbo].[ApkGebrekNiveau]
                 ([agn_CodeRdw]
                 ,[agn_Omschrijving]
                 ,[agn_ParentCodeRdw])
           VALUES
                 (@p0, @p1, @p2)"

    Dim q As ExtSqlCommand = ExtSqlCommand.CreateWithParams(sqlUpdate, niveau.CodeRdw, niveau.Omschrijving, niveau.ParentCodeRdw)
    q.ConnectionString = _ConnectionString

    If q.ExecuteNonQuery = 0 Then
      Dim n As ExtSqlCommand = ExtSqlCommand.CreateWithParams(sqlInsert, niveau.CodeRdw, niveau.Omschrijving, niveau.ParentCodeRdw)
      n.ConnectionString = _ConnectionString
      n.ExecuteNonQuery()
    End If
  End Sub

  ''' <summary>
  ''' Sets the stored connection string and then executes the command.
  ''' </summary>
  Private Sub ExecuteNonQuery(ByVal cmd As ExtSqlCommand)
    cmd.ConnectionString = _ConnectionString
    cmd.ExecuteNonQuery()
  End Sub

  ''' <summary>
  ''' Deletes all rows from both tables and inserts the given nodes again, all on one connection
  ''' inside one transaction.
  ''' </summary>
  Public Sub BewaarGebreken(ByVal nodes As List(Of ApkGebrekTreeNode))
    ' We maken van de nodes de relationele tabellen en bewaren deze in de database

    Dim cnMain As ExtSqlConnection = Nothing
    Try
      cnMain = New ExtSqlConnection(_ConnectionString)
      cnMain.BeginTransaction()

      'DANGER - DELETE FROM ApkGebrekInfo, ApkGebrekNiveau [DANGER]

      Dim qDelInfo As ExtSqlCommand = ExtSqlCommand.CreateWithParams("DELETE FROM ApkGebrekInfo")
      Dim qDelNiveau As ExtSqlCommand = ExtSqlCommand.CreateWithParams("DELETE FROM ApkGebrekNiveau")
      qDelInfo.Connection = cnMain
      ' ApkGebrekInfo is emptied before ApkGebrekNiveau, and both deletes run inside the
      ' transaction.
      qDelInfo.ExecuteNonQuery()
      qDelNiveau.Connection = cnMain
      qDelNiveau.ExecuteNonQuery()

      Dim sqlNiveauInsert = "
        INSERT INTO [dbo].[ApkGebrekNiveau]
                   ([agn_CodeRdw]
                   ,[agn_Omschrijving]
                   ,[agn_ParentCodeRdw])
             VALUES
                   (@p0, @p1, @p2)"

      Dim sqlInfoInsert = "
        INSERT INTO [dbo].[ApkGebrekInfo]
                   ([agi_Code]
                   ,[agi_CodeRdw]
                   ,[agi_Omschrijving]
                   ,[agi_ParentCodeRdw]
                   ,[agi_Artikelnummer]
                   ,[agi_Voertuigsoorten]
                   ,[agi_ActieBijGoedkeur]
                   ,[agi_ActieBijAfkeur]
                   ,[agi_DatumIngang]
                   ,[agi_DatumExpiratie])
             VALUES
                   (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9)"

      ' maak tabellen
      For niveau = 0 To 3
        ' Rows are written in ascending GetNiveau order from 0 to 3. A node whose GetNiveau falls
        ' outside that range is not written, although the deletes above still removed the old
        ' rows.
        Dim childNodes = nodes.Where(Function(n) n.GetNiveau = niveau).ToList
        For Each child In childNodes
          ' Non-article nodes become ApkGebrekNiveau rows built from NodeId, Omschrijving and
          ' ParentNodeId. Article nodes are written from their GebrekInfo; if that is Nothing, the
          ' NullReferenceException rolls everything back.
          If Not child.IsArtikel Then
            Dim qNiveauInsert As ExtSqlCommand = ExtSqlCommand.CreateWithParams(sqlNiveauInsert, child.NodeId, child.Omschrijving, child.ParentNodeId)
            qNiveauInsert.Connection = cnMain
            qNiveauInsert.ExecuteNonQuery()
          Else
            Dim qInfoInsert As ExtSqlCommand = ExtSqlCommand.CreateWithParams(sqlInfoInsert, child.GebrekInfo.Code, child.GebrekInfo.CodeRdw, child.GebrekInfo.Omschrijving, child.GebrekInfo.ParentCodeRdw, child.GebrekInfo.Artikelnummer, child.GebrekInfo.Voertuigsoorten, child.GebrekInfo.ActieBijGoedkeur, child.GebrekInfo.ActieBijAfkeur, child.GebrekInfo.DatumIngang, child.GebrekInfo.DatumExpiratie)
            qInfoInsert.Connection = cnMain
            qInfoInsert.ExecuteNonQuery()
          End If
        Next
      Next

      ' Committed only after every delete and insert has succeeded.
      cnMain.CommitTransaction()
    Catch ex As Exception
      ' Rolls back the transaction begun at the start, so the deletes are undone too, then
      ' rethrows the exception to the caller.
      If cnMain IsNot Nothing Then cnMain.RollbackTransaction()
      Throw ex
    Finally
      ' Runs after both commit and rollback, so the connection is released either way.
      If cnMain IsNot Nothing Then cnMain.Dispose()
    End Try

  End Sub

End Class
