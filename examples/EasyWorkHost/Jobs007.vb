' Jobs of part 007 PrineviaQuickORM, on the table QuickOrmItems (database/007_QuickORM.sql).
Imports System.Data.SqlClient
Imports System.IO
Imports Prinevia.QuickORM
Imports Prinevia.QuickORM.Legacy
Imports Prinevia.QuickORM.Management
Imports Prinevia.QuickORM.Poco

Partial Public Class HostJobs

    ''' <summary>J007-1 [min amount]: rows in a transaction (one kept, one rolled back), a parameterised query, a stored procedure and a wrong statement.</summary>
    Public Shared Sub J007_1(args As String())
        ' Rows 101 to 104 are removed first, so the inserts below don't collide with rows left by
        ' an earlier run. The values after the SQL fill @p0 and @p1 in the order they are passed.
        Dim cs = Setting("EasyWork")
        Call New ExtDbContext(cs).ExecuteNonQuery("DELETE FROM QuickOrmItems WHERE qi_ID BETWEEN @p0 AND @p1", 101, 104)
        Using con As New ExtSqlConnection(cs)
            ' All three inserts run inside this one transaction, and the CommitTransaction after
            ' the loop keeps them together.
            con.BeginTransaction()
            ' Each tuple is (qi_ID, qi_Naam, qi_Aantal). The amounts 12, 3 and 40 make the later
            ' filter visible: with a minimum of 10, only 101 and 103 of these three pass.
            For Each item In {(101, "Bout M8", 12), (102, "Moer M8", 3), (103, "Ring M8", 40)}
                ' A fresh command per row with named parameters, so no value is pasted into the
                ' SQL text.
                Dim cmd As New ExtSqlCommand(con, "INSERT INTO QuickOrmItems (qi_ID, qi_Naam, qi_Aantal) VALUES (@id, @naam, @aantal)")
                cmd.AddSqlParameter("@id", item.Item1)
                cmd.AddSqlParameter("@naam", item.Item2)
                cmd.AddSqlParameter("@aantal", item.Item3)
                Console.WriteLine("insert {0}: {1} row(s)", item.Item1, cmd.ExecuteNonQuery())
            Next
            con.CommitTransaction()
            ' A second transaction holds only row 104. The rollback undoes it, so the count that
            ' follows reports 3 rows in the range, not 4.
            con.BeginTransaction()
            ' qi_Aantal is left out, so this row gets whatever the table supplies for that column.
            Console.WriteLine("insert 104 then roll back: {0} row(s)", New ExtSqlCommand(con, "INSERT INTO QuickOrmItems (qi_ID, qi_Naam) VALUES (104, 'Weg')").ExecuteNonQuery())
            con.RollbackTransaction()
        End Using
        Using db As New ExtDbContext(cs)
            ' The trailing (0) reads the single COUNT(*) column of the first returned row.
            Console.WriteLine("rows 101-104 after commit/rollback: {0}", db.GetFirstDataRow("SELECT COUNT(*) FROM QuickOrmItems WHERE qi_ID BETWEEN @p0 AND @p1", 101, 104)(0))
            ' The minimum is the first argument, with "10" passed to Arg as the fallback. CInt
            ' throws on text that isn't a number.
            Dim min = CInt(Arg(args, 0, "10"))
            Console.WriteLine("query qi_Aantal >= {0}:", min)
            For Each r As DataRow In db.GetDataTable("SELECT qi_ID, qi_Naam, qi_Aantal FROM QuickOrmItems WHERE qi_Aantal >= @p0 ORDER BY qi_ID", min).Rows
                Console.WriteLine("  {0} {1} {2}", r(0), r(1), r(2))
            Next
        End Using
        ' True marks the text as a stored procedure name. The wrong statement below passes False
        ' and is plain SQL.
        Dim sp As New ExtSqlCommand("QuickOrmItemsVanaf", True, cs)
        sp.AddSqlParameter("@aantal", 5)
        Console.WriteLine("procedure QuickOrmItemsVanaf 5:")
        ' The printout reads three columns by position, so the procedure's result must have at
        ' least three.
        For Each r As DataRow In sp.GetDataTable().Rows
            Console.WriteLine("  {0} {1} {2}", r(0), r(1), r(2))
        Next
        Try
            ' qi_Onbekend is the deliberately wrong column. GetDataTable throws a SqlException,
            ' and the Catch reports it instead of ending the job.
            Call New ExtSqlCommand("SELECT qi_Onbekend FROM QuickOrmItems", False, cs).GetDataTable()
        Catch ex As SqlException
            ' Errors(0) is the first message the server returned, and Number is its SQL Server
            ' error number.
            Console.WriteLine("SQL error {0}: {1} (statement: {2})", ex.Number, ex.Errors(0).Message, ExtSqlShared.PendingSql)
        End Try
    End Sub

    ''' <summary>J007-2 [file]: load rows into an ExtDataSet, walk them, change one, add one, Update, read both back, save to and load from an XML file.</summary>
    Public Shared Sub J007_2(args As String())
        Dim cs = Setting("EasyWork")
        Using db As New ExtDbContext(cs)
            ' Rows 201 and 202 are rebuilt each run, so the walk always starts from the same two
            ' rows, with amounts 2 and 5.
            db.ExecuteNonQuery("DELETE FROM QuickOrmItems WHERE qi_ID IN (@p0, @p1)", 201, 202)
            db.ExecuteNonQuery("INSERT INTO QuickOrmItems (qi_ID, qi_Naam, qi_Aantal) VALUES (@p0, @p1, @p2)", 201, "Kabel", 2)
            db.ExecuteNonQuery("INSERT INTO QuickOrmItems (qi_ID, qi_Naam, qi_Aantal) VALUES (@p0, @p1, @p2)", 202, "Stekker", 5)
        End Using
        Dim file = Arg(args, 0, Path.Combine(Path.GetTempPath(), "J007-2.xml"))
        ' newId is one above the highest qi_ID at this moment. For example, if 202 is the highest,
        ' newId is 203.
        Dim newId = ExtTableFunctions.GetMaximumKeyValue(cs, "QuickOrmItems", "qi_ID") + 1
        ' SELECT * brings every column into the dataset, so both Update and the XML file see
        ' complete rows.
        Using ds = New ExtSqlCommand("SELECT * FROM QuickOrmItems WHERE qi_ID IN (201, 202) ORDER BY qi_ID", False, cs).GetExtDataSet()
            Console.WriteLine("state {0}, {1} rows", ds.State, ds.RowCount)
            ds.MoveFirst()
            While Not ds.EOF
                Console.WriteLine("  {0} {1} {2}", ds.CurrentRow("qi_ID"), ds.CurrentRow("qi_Naam"), ds.CurrentRow("qi_Aantal"))
                ds.MoveNext()
            End While
            ' By the ORDER BY the last row is 202, so its qi_Aantal goes from 5 to 50 and the row
            ' becomes a modification for Update.
            ds.MoveLast()
            ds.CurrentRow("qi_Aantal") = 50
            ' Called before NewRow, so the column defaults it reads are already on the table when
            ' the new row is created.
            ExtSqlGlobalFunctions.FillDefaultSQLValues(ds.FirstTable, "QuickOrmItems", cs)
            Dim row = ds.NewRow()
            row("qi_ID") = newId
            row("qi_Naam") = "Zekering"
            row("qi_Aantal") = 7
            ds.Rows.Add(row)
            ' The handler prints one line per row the update sends: the changed 202 and the added
            ' newId.
            AddHandler ds.RowUpdated, Sub(e) Console.WriteLine("  {0} {1}: {2} row(s)", e.StatementType, e.Row("qi_ID"), e.RecordsAffected)
            ds.Update()
            ' The connection is disposed after Update. SaveToFile writes from the rows held in
            ' memory.
            ds.Connection.Dispose()
            ds.SaveToFile(file)
        End Using
        ' A separate context reads 202 (now 50) and newId (7) back from the table, confirming
        ' Update stored both.
        For Each r As DataRow In New ExtDbContext(cs).GetDataTable("SELECT qi_ID, qi_Naam, qi_Aantal FROM QuickOrmItems WHERE qi_ID IN (202, @p0) ORDER BY qi_ID", newId).Rows
            Console.WriteLine("read back: {0} {1} {2}", r(0), r(1), r(2))
        Next
        Using loaded As New ExtDataSet()
            loaded.LoadFromFile(file)
            Console.WriteLine("{0}: table {1}, {2} rows", file, loaded.FirstTable.TableName, loaded.RowCount)
            ' With OneBased mode set on the navigator, MoveLast lands on the final row of the
            ' table loaded from the file.
            Dim nav As New ExtDataTableNavigator(loaded.FirstTable) With {.RowPointerMode = ExtRowPointerMode.OneBased}
            nav.MoveLast()
            ' The row is wrapped so its fields can be read with typed getters by column name.
            Dim last As New ExtDataRowObject(nav.CurrentRow)
            Console.WriteLine("last row: {0} {1} {2}", last.GetInteger("qi_ID"), last.GetString("qi_Naam"), last.GetInteger("qi_Aantal"))
        End Using
    End Sub

    ''' <summary>J007-3 [name]: draws two numbers from a named sequence.</summary>
    Public Shared Sub J007_3(args As String())
        Dim name = Arg(args, 0, "J007")
        Using db As New ExtDbContext(Setting("EasyWork"))
            Dim seq As New ExtSequence(db, name)
            ' The first number is taken in its own statement, so the two draws happen in a fixed
            ' order before printing.
            Dim first = seq.GetNext()
            Console.WriteLine("{0}: {1}, {2}", name, first, seq.GetNext())
        End Using
    End Sub

    ''' <summary>J007-4 [database]: column defaults, highest key, table exists, create/find a database.</summary>
    Public Shared Sub J007_4(args As String())
        Dim cs = Setting("EasyWork")
        ' An empty dataset gives the table's columns and types without reading any rows.
        Dim table = ExtDataSet.CreateEmptyDataSet(cs, "QuickOrmItems").FirstTable
        Console.WriteLine("defaults read: {0}", ExtSqlGlobalFunctions.FillDefaultSQLValues(table, "QuickOrmItems", cs))
        For Each c As DataColumn In table.Columns
            ' A column without a default holds DBNull, and it is printed as "-".
            Console.WriteLine("  {0} ({1}): {2}", c.ColumnName, c.DataType.Name, If(DBNull.Value.Equals(c.DefaultValue), "-", c.DefaultValue))
        Next
        ' Both statements run in one batch. The delete makes the insert repeatable and guarantees
        ' a row with key 401, so the highest key below is at least 401.
        Call New ExtSqlCommand("DELETE FROM QuickOrmItems WHERE qi_ID = 401; INSERT INTO QuickOrmItems (qi_ID, qi_Naam) VALUES (401, 'Sleutel')", False, cs).ExecuteNonQuery()
        Console.WriteLine("highest qi_ID: {0}", ExtTableFunctions.GetMaximumKeyValue(cs, "QuickOrmItems", "qi_ID"))
        Dim manager As New BriroZoManager(cs)
        ' "GeenTabel" serves as the contrast to a table that does exist.
        For Each t In {"QuickOrmItems", "GeenTabel"}
            Console.WriteLine("table {0} in {1}: {2}", t, manager.DatabaseName, manager.DoesTableExist(t))
        Next
        Dim name = Arg(args, 0, "EasyWorkJ007")
        ' When Find returns Nothing, ?. yields Nothing and the If prints "(none)".
        Console.WriteLine("database {0} before: {1}", name, If(SqlDatabase.Find(cs, name)?.Name, "(none)"))
        Try
            ' If the create fails, the error is printed and the job returns, skipping the second
            ' lookup.
            SqlDatabase.Create(cs, name)
        Catch ex As SqlException
            Console.WriteLine("SQL error {0}: {1}", ex.Number, ex.Errors(0).Message)
            Return
        End Try
        Console.WriteLine("database {0} after create: {1}", name, If(SqlDatabase.Find(cs, name)?.Name, "(none)"))
    End Sub

    ''' <summary>J007-5: an object to XML and back, and its table metadata from its attributes.</summary>
    Public Shared Sub J007_5(args As String())
        ' Notitie is set even though the class marks it <Ignore>, so the output shows where it is
        ' dropped.
        Dim item As New J007Item With {.ID = 7, .Naam = "Accu 12V", .Prijs = 89.95D, .Notitie = "niet opslaan"}
        Dim xml = IxnotiaXmlConvertor.ToXml(item)
        Console.WriteLine(xml)
        Dim back = DirectCast(IxnotiaXmlConvertor.FromXml(xml, GetType(J007Item)), J007Item)
        Console.WriteLine("from XML: {0} {1} {2}", back.ID, back.Naam, back.Prijs)
        ' The key and field lists are built from the item's Ixnotia mapping attributes. Notitie
        ' carries none of them.
        Dim info As New IxnotiaTableInfo(item)
        Console.WriteLine("table {0}, identity {1}", info.TableName, info.UseIdentity)
        For Each m In info.TableKeys
            Console.WriteLine("  key {0} {1} = {2}", m.FieldName, m.FieldType, m.FieldValue)
        Next
        For Each m In info.TableData
            Console.WriteLine("  field {0} {1} = {2}", m.FieldName, m.FieldType, m.FieldValue)
        Next
        ' Every property, Notitie included, goes through ColumnInfo, which reads the Column,
        ' PrimaryKey, AutoIdentifier and Ignore attributes of that property.
        For Each p In GetType(J007Item).GetProperties()
            Dim c As New ColumnInfo(p)
            Console.WriteLine("  column {0} {1} size {2} key {3} auto {4} ignore {5}", c.Name, c.ColumnType, c.Size, c.IsPrimaryKey, c.IsAutoIdentifier, c.Ignore)
        Next
        Dim row = MappingFunctions.CreateDataRowFromObject(item)
        ' The columns of the row's table are listed as name=value pairs, showing which properties
        ' became columns.
        Console.WriteLine("row: " & String.Join(", ", row.Table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName & "=" & row(c).ToString())))
    End Sub

End Class

''' <summary>A caller's mapped class, as the outside program would declare one.</summary>
<IxnotiaTableMapping("QuickOrmItems")>
Public Class J007Item
    ''' <summary>
    ''' ID carries both attribute families, the Ixnotia ones and Column/PrimaryKey, because both
    ''' readers in J007_5 inspect it.
    ''' </summary>
    <IxnotiaKeyMapping("qi_ID"), PrimaryKey, AutoIdentifier, Column("qi_ID")>
    Public Property ID As Integer
    <IxnotiaFieldMapping("qi_Naam", SqlDbType.VarChar), Column("qi_Naam", DbType.AnsiString, 50)>
    Public Property Naam As String
    <IxnotiaFieldMapping("qi_Prijs", SqlDbType.Decimal), Column("qi_Prijs")>
    Public Property Prijs As Decimal
    <Ignore>
    Public Property Notitie As String
End Class
