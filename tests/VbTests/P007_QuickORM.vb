' Tests of part 007 PrineviaQuickORM, on QuickOrmItems (database/007_QuickORM.sql); each test keeps to its own qi_ID range.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.IO
Imports Prinevia.QuickORM
Imports Prinevia.QuickORM.Legacy
Imports Prinevia.QuickORM.Management
Imports Prinevia.QuickORM.Poco
Imports Xunit

Public Class P007_QuickORM
    Implements IClassFixture(Of SqlServerFixture)

    Private ReadOnly m_cs As String

    Public Sub New(sql As SqlServerFixture)
        m_cs = sql.ConnectionString
    End Sub

    ''' <summary>
    ''' items is a flat list of triples: id, name and count. A length that is not a multiple of
    ''' three would index past the end. Each row is written through its own context.
    ''' </summary>
    Private Sub Insert(ParamArray items As Object())
        For i = 0 To items.Length - 1 Step 3
            Call New ExtDbContext(m_cs).ExecuteNonQuery("INSERT INTO QuickOrmItems (qi_ID, qi_Naam, qi_Aantal) VALUES (@p0, @p1, @p2)", items(i), items(i + 1), items(i + 2))
        Next
    End Sub

    Private Function Ids(fromId As Integer, toId As Integer) As Integer()
        ' Returns the keys within one test's range in ascending order, so a test can check exactly
        ' what it left behind.
        Return New ExtDbContext(m_cs).GetDataTable("SELECT qi_ID FROM QuickOrmItems WHERE qi_ID BETWEEN @p0 AND @p1 ORDER BY qi_ID", fromId, toId).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray()
    End Function

    <Fact>
    Public Sub J007_1_TransactionParameterisedQueryAndProcedure()
        Using con As New ExtSqlConnection(m_cs)
            ' The first transaction commits row 1101 and the second rolls back row 1102, so only
            ' 1101 is expected in the range.
            con.BeginTransaction()
            Dim cmd As New ExtSqlCommand(con, "INSERT INTO QuickOrmItems (qi_ID, qi_Naam, qi_Aantal) VALUES (@id, @naam, @aantal)")
            cmd.AddSqlParameter("@id", 1101)
            cmd.AddSqlParameter("@naam", "Bout")
            cmd.AddSqlParameter("@aantal", 9100)
            ' ExecuteNonQuery returns the affected row count, which is one for a single insert.
            Assert.Equal(1, cmd.ExecuteNonQuery())
            con.CommitTransaction()
            con.BeginTransaction()
            Call New ExtSqlCommand(con, "INSERT INTO QuickOrmItems (qi_ID, qi_Naam) VALUES (1102, 'Weg')").ExecuteNonQuery()
            con.RollbackTransaction()
        End Using
        Assert.Equal({1101}, Ids(1100, 1199))
        Assert.Equal("Bout", New ExtDbContext(m_cs).GetFirstDataRow("SELECT qi_Naam FROM QuickOrmItems WHERE qi_ID = @p0", 1101)(0))
        ' True runs the text as a stored procedure. With @aantal 9000 it is expected to return
        ' only row 1101.
        Dim sp As New ExtSqlCommand("QuickOrmItemsVanaf", True, m_cs)
        sp.AddSqlParameter("@aantal", 9000)
        Assert.Equal(1, sp.GetDataTable().Rows.Count)
        Assert.Equal(1101, sp.GetFirstDataRow()("qi_ID"))
    End Sub

    <Fact>
    Public Sub J007_2_ExtDataSetEditAddUpdateAndFile()
        Insert(1201, "Kabel", 2, 1202, "Stekker", 5)
        Dim file = Path.GetTempFileName()
        Using ds = New ExtSqlCommand("SELECT * FROM QuickOrmItems WHERE qi_ID BETWEEN 1200 AND 1299 ORDER BY qi_ID", False, m_cs).GetExtDataSet()
            ' MoveLast puts the pointer on 1202, so the edit changes that row's qi_Aantal to 50.
            ds.MoveLast()
            ds.CurrentRow("qi_Aantal") = 50
            ' The table's SQL defaults are copied onto the columns. The new row therefore gets
            ' qi_Aantal 1 without setting it.
            Assert.True(ExtSqlGlobalFunctions.FillDefaultSQLValues(ds.FirstTable, "QuickOrmItems", m_cs))
            Dim row = ds.NewRow()
            row("qi_ID") = 1203
            row("qi_Naam") = "Zekering"
            ds.Rows.Add(row)
            ' A single Update writes both the edited row and the added row.
            ds.Update()
            ds.Connection.Dispose()
            ds.SaveToFile(file)
        End Using
        Dim back = New ExtDbContext(m_cs).GetDataTable("SELECT qi_Aantal, qi_Naam FROM QuickOrmItems WHERE qi_ID IN (@p0, @p1) ORDER BY qi_ID", 1202, 1203).Rows
        Assert.Equal(50, back(0)(0))
        Assert.Equal({1, "Zekering"}, back(1).ItemArray)
        Using loaded As New ExtDataSet()
            ' The saved file holds all three rows, with the added row last at index 2.
            loaded.LoadFromFile(file)
            Assert.Equal(3, loaded.RowCount)
            Assert.Equal("Zekering", New ExtDataRowObject(loaded.Rows(2)).GetString("qi_Naam"))
        End Using
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub J007_3_SequenceGivesConsecutiveNumbers()
        Using db As New ExtDbContext(m_cs)
            Dim seq As New ExtSequence(db, "T3")
            ' A new sequence name starts at 1 and each GetNext adds 1.
            Assert.Equal({1, 2}, {seq.GetNext(), seq.GetNext()})
        End Using
    End Sub

    <Fact>
    Public Sub J007_4_DefaultsHighestKeyTableAndDatabase()
        Dim table = ExtDataSet.CreateEmptyDataSet(m_cs, "QuickOrmItems").FirstTable
        Assert.True(ExtSqlGlobalFunctions.FillDefaultSQLValues(table, "QuickOrmItems", m_cs))
        ' The expected defaults are "" for the name, 1 for the count, 0 for the price and True for
        ' the active flag.
        Assert.Equal({"", 1, 0D, True}, {"qi_Naam", "qi_Aantal", "qi_Prijs", "qi_Actief"}.Select(Function(c) table.Columns(c).DefaultValue))
        ' The date default is compared on its date part only, since the time will differ.
        Assert.Equal(Date.Today, CDate(table.Columns("qi_Datum").DefaultValue).Date)
        ' A column without a SQL default keeps DBNull as its default value.
        Assert.Equal(DBNull.Value, table.Columns("qi_Opmerking").DefaultValue)
        Insert(1401, "Sleutel", 1)
        ' The check uses >= because other tests insert higher ids into the same table.
        Assert.True(ExtTableFunctions.GetMaximumKeyValue(m_cs, "QuickOrmItems", "qi_ID") >= 1401)
        Dim manager As New BriroZoManager(m_cs)
        manager.RunQuery("CREATE TABLE T4Leeg (id int)")
        ' A table with no rows is expected to give -1 as its highest key.
        Assert.Equal(-1, ExtTableFunctions.GetMaximumKeyValue(m_cs, "T4Leeg", "id"))
        Assert.True(manager.DoesTableExist("T4Leeg"))
        Assert.False(manager.DoesTableExist("GeenTabel"))
        ' Find returns Nothing for the database until Create has made it.
        Assert.Null(SqlDatabase.Find(m_cs, "EasyWorkT4"))
        SqlDatabase.Create(m_cs, "EasyWorkT4")
        Assert.Equal("EasyWorkT4", SqlDatabase.Find(m_cs, "EasyWorkT4").Name)
    End Sub

    <Fact>
    Public Sub J007_5_XmlRoundTripAndMetadataFromAttributes()
        Dim item As New T007Item With {.ID = 7, .Naam = "Accu", .Prijs = 89.95D, .Notitie = "x"}
        Dim back = DirectCast(IxnotiaXmlConvertor.FromXml(IxnotiaXmlConvertor.ToXml(item), GetType(T007Item)), T007Item)
        ' The invariant culture keeps the price formatted as "89.95" whatever the machine's
        ' culture is.
        Assert.Equal({"7", "Accu", "89.95"}, {back.ID.ToString(), back.Naam, back.Prijs.ToString(Globalization.CultureInfo.InvariantCulture)})
        Dim info As New IxnotiaTableInfo(item)
        Assert.Equal("QuickOrmItems", info.TableName)
        ' The keys come from IxnotiaKeyMapping and the data fields from IxnotiaFieldMapping, so
        ' Notitie, which has neither, appears in neither list.
        Assert.Equal({"qi_ID=7"}, info.TableKeys.Select(Function(m) m.FieldName & "=" & m.FieldValue.ToString()))
        Assert.Equal({"qi_Naam", "qi_Prijs"}, info.TableData.Select(Function(m) m.FieldName))
        Dim cols = GetType(T007Item).GetProperties().Select(Function(p) New ColumnInfo(p)).ToList()
        ' ColumnInfo takes names from the Column attributes; only ID carries PrimaryKey and only
        ' Notitie carries Ignore.
        Assert.Equal({"qi_ID", "qi_Naam", "qi_Prijs", "qi_Opmerking"}, cols.Select(Function(c) c.Name))
        Assert.Equal({True, False, False, False}, cols.Select(Function(c) c.IsPrimaryKey))
        Assert.Equal({False, False, False, True}, cols.Select(Function(c) c.Ignore))
        ' The data row's columns are named after the properties, such as "Naam", not after the
        ' database columns.
        Assert.Equal("Accu", MappingFunctions.CreateDataRowFromObject(item)("Naam"))
        ' A plain Object has no table mapping attribute, so building table info for it throws.
        Assert.Throws(Of IxnotiaOrmException)(Function() New IxnotiaTableInfo(New Object()))
    End Sub

    <Fact>
    Public Sub PositionalParametersArePnTypedByValueAndNothingIsNull()
        ' The first argument is the SQL text and the rest are values, named p0 upwards in order.
        ' Six values give p0 to p5.
        Dim cmd = ExtSqlCommand.CreateWithParams("x", 5, "ab", Nothing, True, 1.5D, New Date(2024, 1, 2))
        Assert.Equal({"p0", "p1", "p2", "p3", "p4", "p5"}, cmd.Parameters.Select(Function(p) p.ParameterName))
        ' Each parameter's type follows the runtime type of its value: Boolean becomes TinyInt,
        ' and Nothing is typed VarChar.
        Assert.Equal("Int VarChar VarChar TinyInt Decimal DateTime", String.Join(" ", cmd.Parameters.Select(Function(p) p.SqlDbType)))
        ' Nothing is sent as DBNull.Value, which the insert and read-back below confirm as a
        ' stored NULL.
        Assert.Equal(DBNull.Value, cmd.Parameters(2).Value)
        Dim db As New ExtDbContext(m_cs)
        db.ExecuteNonQuery("INSERT INTO QuickOrmItems (qi_ID, qi_Naam, qi_Opmerking, qi_Actief, qi_Prijs) VALUES (@p0, @p1, @p2, @p3, @p4)", 1601, "Null", Nothing, False, 2.25D)
        Dim row = db.GetFirstDataRow("SELECT qi_Opmerking, qi_Actief, qi_Prijs FROM QuickOrmItems WHERE qi_ID = @p0 AND qi_Naam = @p1", 1601, "Null")
        Assert.Equal({DBNull.Value, False, 2.25D}, row.ItemArray)
        ' A query that matches no row gives Nothing instead of an empty row.
        Assert.Null(db.GetFirstDataRow("SELECT * FROM QuickOrmItems WHERE qi_ID = @p0", 1699))
    End Sub

    <Fact>
    Public Sub ExtDataSetNavigationStopsAtEofAndNeedsOneTable()
        Insert(1701, "a", 1, 1702, "b", 1, 1703, "c", 1)
        Using ds = New ExtDbContext(m_cs).GetExtDataSet("SELECT * FROM QuickOrmItems WHERE qi_ID BETWEEN @p0 AND @p1 ORDER BY qi_ID", 1700, 1799)
            ' A filled set does not start at BOF, and the walk ends once MoveNext passes the last
            ' row.
            Assert.False(ds.BOF)
            Dim seen As New List(Of Object)
            While Not ds.EOF
                seen.Add(ds.CurrentRow("qi_ID"))
                ds.MoveNext()
            End While
            Assert.Equal({1701, 1702, 1703}, seen.Cast(Of Integer))
            ' MoveNext past the end stays at EOF, and reading CurrentRow there throws
            ' RowPointerOutOfRange.
            ds.MoveNext()
            Assert.True(ds.EOF)
            Assert.Equal(ExtDataSetExceptionCode.RowPointerOutOfRange, Assert.Throws(Of ExtDataSetException)(Function() ds.CurrentRow).Code)
            ' MovePrevious from EOF lands back on the last row, 1703.
            ds.MovePrevious()
            Assert.Equal(1703, ds.Row("qi_ID"))
            ' Switching the mode reinterprets the same pointer value. Pointer 2 names 1703 when
            ' zero-based but 1702 when one-based.
            ds.RowPointerMode = ExtRowPointerMode.OneBased
            Assert.Equal(1702, ds.Row("qi_ID"))
            ds.MoveLast()
            Assert.Equal(1703, ds.Row("qi_ID"))
            ds.Connection.Dispose()
        End Using
        Using empty = ExtDataSet.CreateEmptyDataSet(m_cs, "QuickOrmItems")
            Assert.Equal(ExtDataSetState.SingleTableNoRows, empty.State)
            ' An empty single table reports EOF but not BOF.
            Assert.True(Not empty.BOF And empty.EOF)
            empty.Connection.Dispose()
        End Using
        Dim two As New DataSet
        two.Tables.Add() : two.Tables.Add()
        Dim multi As New ExtDataSet(two)
        Assert.Equal(ExtDataSetState.MultipleTables, multi.State)
        ' Navigation needs exactly one table, so a set with two tables refuses MoveFirst with
        ' SingleTableRequired.
        Assert.Equal(ExtDataSetExceptionCode.SingleTableRequired, Assert.Throws(Of ExtDataSetException)(Sub() multi.MoveFirst()).Code)
        Dim nav As New ExtDataTableNavigator(New DataTable) With {.RowPointerMode = ExtRowPointerMode.OneBased}
        ' A navigator over an empty table is both empty and at EOF, even in one-based mode.
        Assert.True(nav.IsEmpty And nav.EOF)
    End Sub

    <Fact>
    Public Sub ExtDataSetUpdateDeletesInsertsAndRefusesReadOnlyOrKeyless()
        Insert(1801, "a", 1, 1802, "b", 1)
        Dim events As New List(Of String)
        Using ds = New ExtDbContext(m_cs).GetExtDataSet("SELECT * FROM QuickOrmItems WHERE qi_ID BETWEEN @p0 AND @p1 ORDER BY qi_ID", 1800, 1899)
            AddHandler ds.RowInserted, Sub(e) events.Add("inserted " & e.Row("qi_ID").ToString())
            AddHandler ds.RowUpdated, Sub(e) events.Add(e.StatementType.ToString())
            ds.FirstRow.Delete()
            Dim row = ds.NewRow()
            ' The values follow the table's column order: id, name, count, price, active, date and
            ' remark.
            row.ItemArray = {1803, "c", 3, 0D, True, Date.Now, DBNull.Value}
            ds.Rows.Add(row)
            ds.Update()
            ' After Update the changes are accepted, so HasChanges turns false.
            Assert.False(ds.HasChanges)
            ds.Connection.Dispose()
        End Using
        Assert.Equal({1802, 1803}, Ids(1800, 1899))
        ' The delete is written before the insert. The insert raises RowInserted before its
        ' RowUpdated event.
        Assert.Equal({"Delete", "inserted 1803", "Insert"}, events)
        Dim ro As New ExtDataSet(New DataSet)
        ' A data set built without a command has nothing to update with, and the error code is
        ' Unknown.
        Assert.Equal(ExtDataSetExceptionCode.Unknown, Assert.Throws(Of ExtDataSetException)(Sub() ro.Update()).Code)
        ' A query over a computed column with no key is refused when building an updatable data
        ' set.
        Assert.Throws(Of InvalidOperationException)(Function() New ExtSqlCommand("SELECT COUNT(*) AS n FROM QuickOrmItems", False, m_cs).GetExtDataSet())
    End Sub

    <Fact>
    Public Sub SequencesCountPerNameAcrossInstances()
        Using db As New ExtDbContext(New ExtSqlConnection(m_cs))
            Assert.Equal(1, New ExtSequence(db, "S-a").GetNext())
            Assert.Equal(1, New ExtSequence(db, "S-b").GetNext())
            ' A fresh instance for "S-a" continues at 2, so the count is kept per name in the
            ' Sequences table rather than per object.
            Assert.Equal(2, New ExtSequence(db, "S-a").GetNext())
        End Using
        Assert.Equal(2, New ExtDbContext(m_cs).GetFirstDataRow("SELECT SequenceValue FROM Sequences WHERE SequenceName = @p0", "S-a")(0))
    End Sub

    <Fact>
    Public Sub WrongStatementsRaiseSqlErrorsAndRollBack()
        Dim bad As New ExtSqlCommand("SELECT qi_Onbekend FROM QuickOrmItems", False, m_cs)
        ' SQL Server error 207 is an invalid column name, and PendingSql keeps the text of the
        ' failed statement.
        Assert.Equal(207, Assert.Throws(Of SqlException)(Function() bad.GetDataTable()).Number)
        Assert.Equal("SELECT qi_Onbekend FROM QuickOrmItems", ExtSqlShared.PendingSql)
        Using con As New ExtSqlConnection(m_cs)
            con.BeginTransaction()
            Call New ExtSqlCommand(con, "INSERT INTO QuickOrmItems (qi_ID, qi_Naam) VALUES (1901, 'a')").ExecuteNonQuery()
            Dim ex = Assert.Throws(Of SqlException)(Function() New ExtSqlCommand(con, "INSERT INTO QuickOrmItems (qi_ID, qi_Naam) VALUES (1901, 'b')").ExecuteNonQuery())
            ' Error 2627 is a primary key violation. Rolling back afterwards also removes the
            ' first insert, leaving the range empty.
            Assert.Equal(2627, ex.Number)
            con.RollbackTransaction()
        End Using
        Assert.Empty(Ids(1900, 1999))
        ' Error 208, an invalid object name, surfaces directly from GetExtDataSet.
        Assert.Equal(208, Assert.Throws(Of SqlException)(Function() New ExtDbContext(m_cs).GetExtDataSet("SELECT * FROM GeenTabel")).Number)
    End Sub

    <Fact>
    Public Sub RowMapperReadsDBNullAsDefaultsAndWritesNothingAsDBNull()
        Dim t As New DataTable
        For Each c In {("s", GetType(String)), ("i", GetType(Integer)), ("d", GetType(Date)), ("g", GetType(Guid)), ("x", GetType(String))}
            t.Columns.Add(c.Item1, c.Item2)
        Next
        Dim row As New T007Row(t.NewRow())
        ' In the default mode, a DBNull string reads as Nothing, an integer as 0, a nullable
        ' integer as Nothing (shown as "") and a Guid as Guid.Empty.
        Assert.Equal({Nothing, "0", "", Guid.Empty.ToString()}, {row.GetStringValue("s"), row.GetIntegerValue("i").ToString(), row.GetNIntegerValue("i").ToString(), row.GetGUIDValue("g").ToString()})
        ' ReturnZeroWhenDBNull makes a DBNull string read as "" instead of Nothing.
        row.ReturnZeroWhenDBNull = True
        Assert.Equal("", row.GetStringValue("s"))
        Dim changed As New List(Of String)
        AddHandler row.PropertyChanged, Sub(s, e) changed.Add(e.PropertyName)
        row.SetNDateTimeValue("d", New Date(2024, 5, 6))
        row.SetIntegerValue("i", 4)
        ' Setting Nothing writes DBNull, as the IsDBNull check below confirms for both "x" and
        ' "d".
        row.SetXMLValue("x", Nothing)
        row.NotifyPropertyChanged("i")
        Assert.Equal({New Date(2024, 5, 6), 4}, {CObj(row.GetNDateTimeValue("d")), row.GetNIntegerValue("i")})
        row.SetNDateTimeValue("d", Nothing)
        Assert.True(row.IsDBNull("d") And row.IsDBNull("x"))
        ' The setters raise no PropertyChanged; only the explicit NotifyPropertyChanged call does,
        ' so just "i" is recorded.
        Assert.Equal({"i"}, changed)
        row.Init()
        ' InitializeDBNullValues fills each DBNull with a type default: "" for strings,
        ' SqlDateTime.MinValue for dates and Guid.Empty for Guids. The non-null "i" keeps 4.
        Assert.Equal({"", CObj(CDate(SqlTypes.SqlDateTime.MinValue)), Guid.Empty, 4}, {row.LinkedDataRow("s"), row.LinkedDataRow("d"), row.LinkedDataRow("g"), row.LinkedDataRow("i")})
        ' The row came from NewRow and was never added to the table, so it stays Detached.
        Assert.Equal(DataRowState.Detached, row.RowState)
    End Sub

    <Fact>
    Public Sub ActiveRecordInsertDeleteAndMappedReads()
        Dim item As New T007Record With {.ID = 2001, .Naam = "Band", .Aantal = 4}
        ' Insert returns the affected row count.
        Assert.Equal(1, IxnotiaActiveRecord(Of T007Record).Insert(m_cs, item))
        Dim cmd As New ExtSqlCommand("SELECT * FROM QuickOrmItems WHERE qi_ID = @id")
        cmd.AddSqlParameter("@id", 2001)
        ' The rows are mapped onto T007Record through its Ixnotia attributes.
        Dim found = New BriroZoContext(m_cs).GetFromExtSqlCommand(Of T007Record)(cmd)
        Assert.Equal({"2001 Band 4"}, found.Select(Function(r) $"{r.ID} {r.Naam} {r.Aantal}"))
        Using db = New DatabaseFactory(m_cs).GetDatabase()
            Dim pocos = db.Query(Of T007Item)("SELECT * FROM QuickOrmItems WHERE qi_ID = 2001")
            ' Notitie carries Ignore, so the mapped object leaves it empty, which gives the two
            ' spaces in the expected text.
            Assert.Equal({"2001 Band  "}, pocos.Select(Function(p) $"{p.ID} {p.Naam} {p.Notitie} "))
        End Using
        ' Delete takes the key values as an array and returns the number of rows removed.
        Assert.Equal(1, IxnotiaActiveRecord(Of T007Record).Delete(m_cs, {2001}))
        Assert.Empty(Ids(2000, 2099))
    End Sub

    ''' <summary>Run in a domain whose config names the connection "T007".</summary>
    Private Shared Sub OpenNamedConnection()
        ' Runs inside the second AppDomain. DoCallBack returns nothing, so the connection string
        ' is handed back through the domain's data slot.
        Using con = New ConnectionFactory("T007").CreateConnection()
            AppDomain.CurrentDomain.SetData("result", con.ConnectionString)
            con.Open()
        End Using
    End Sub

    <Fact>
    Public Sub ConnectionFactoryTakesAConfiguredNameOrAConnectionString()
        Dim cfg = Path.GetTempFileName()
        ' Escape keeps quotes and ampersands in the connection string valid inside the XML
        ' attribute.
        IO.File.WriteAllText(cfg, $"<configuration><connectionStrings><add name=""T007"" connectionString=""{Security.SecurityElement.Escape(m_cs)}"" /></connectionStrings></configuration>")
        ' The new domain reads this file as its configuration, so the name "T007" can be resolved
        ' there.
        Dim domain = AppDomain.CreateDomain("T007", Nothing, New AppDomainSetup With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = cfg})
        domain.DoCallBack(AddressOf OpenNamedConnection)
        Assert.Equal(m_cs, domain.GetData("result"))
        AppDomain.Unload(domain)
        ' A value that is not a configured name is used directly as the connection string.
        Assert.Equal(m_cs, New ConnectionFactory(m_cs).CreateConnection().ConnectionString)
    End Sub

End Class

''' <summary>
''' The same class carries two sets of mapping attributes, so both the Ixnotia table info and the
''' Column-based reads can use it.
''' </summary>
<IxnotiaTableMapping("QuickOrmItems")>
Public Class T007Item
    <IxnotiaKeyMapping("qi_ID"), PrimaryKey, AutoIdentifier, Column("qi_ID")>
    Public Property ID As Integer
    <IxnotiaFieldMapping("qi_Naam", SqlDbType.VarChar), Column("qi_Naam", DbType.AnsiString, 50)>
    Public Property Naam As String
    <IxnotiaFieldMapping("qi_Prijs", SqlDbType.Decimal), Column("qi_Prijs")>
    Public Property Prijs As Decimal
    <Ignore, Column("qi_Opmerking")>
    Public Property Notitie As String
End Class

<IxnotiaTableMapping("QuickOrmItems", False)>
Public Class T007Record
    <IxnotiaKeyMapping("qi_ID")>
    Public Property ID As Integer
    <IxnotiaFieldMapping("qi_Naam", SqlDbType.NVarChar)>
    Public Property Naam As String
    <IxnotiaFieldMapping("qi_Aantal", SqlDbType.Int)>
    Public Property Aantal As Integer
End Class

Public Class T007Row
    Inherits ExtDataRowMapper(Of T007Row)
    Public Sub New(dr As DataRow)
        MyBase.New(dr)
    End Sub
    Public Sub Init()
        ' Init only forwards to the base InitializeDBNullValues so the test can call it.
        InitializeDBNullValues()
    End Sub
End Class
