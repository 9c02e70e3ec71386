' Tests of part 021 TorbeZo.
Imports System.Data.SqlClient
Imports System.IO
Imports TorbeZo
Imports TorbeZo.ALDETOR
Imports Xunit

Public Class P021_TorbeZo
    Implements IClassFixture(Of SqlServerFixture)

    Private ReadOnly m_cs As String

    Public Sub New(sql As SqlServerFixture)
        m_cs = sql.ConnectionString
    End Sub

    ''' <summary>
    ''' Copies server, database, user and password from the fixture's connection string and fails
    ''' the test at once if the connection does not open.
    ''' </summary>
    Private Function Open() As ALDETOR_DBConnection
        Dim b As New SqlConnectionStringBuilder(m_cs)
        Dim conn As New ALDETOR_DBConnection With {.ServerName = b.DataSource, .DatabaseName = b.InitialCatalog, .UserName = b.UserID, .Password = b.Password}
        Assert.True(conn.OpenConnection())
        Return conn
    End Function

    ''' <summary>
    ''' Builds but does not run an insert of one CConstanten row with a max length of 12; judging by
    ''' the sp_tables call, False makes the text plain SQL.
    ''' </summary>
    Private Function Insert(tabel As String, veld As String) As SolveNorCommand
        Dim cmd As New SolveNorCommand("INSERT INTO CConstanten (cs_TabelNaam, cs_VeldNaam, cs_MaxLength) VALUES (@t, @v, @l)", False, m_cs)
        cmd.AddSqlParameter("@t", tabel) : cmd.AddSqlParameter("@v", veld) : cmd.AddSqlParameter("@l", 12)
        Return cmd
    End Function

    <Fact>
    Public Sub J021_1_SolveNorCommandStoredProcedureAndAldetorDataSetUpdate()
        ' ExecuteNonQuery answers the number of rows affected, one here.
        Assert.Equal(1, Insert("T021a", "a_Naam").ExecuteNonQuery())
        Dim query = SolveNorCommandFactory.Create(m_cs).CreateCommand("SELECT cs_MaxLength FROM CConstanten WHERE cs_TabelNaam = @t")
        query.AddSqlParameter("@t", "T021a")
        Assert.Equal(12, query.GetFirstDataRow()(0))
        ' True makes the command run sp_tables as a stored procedure with a named parameter.
        Dim proc As New SolveNorCommand("sp_tables", True, m_cs)
        proc.AddSqlParameter("@table_name", "CConstanten")
        Assert.Equal("TABLE", proc.GetFirstDataRow()("TABLE_TYPE"))
        Using conn = Open()
            Dim ds As New ALDETOR_DataSet(conn)
            ds.OpenTable("SELECT * FROM CConstanten WHERE cs_TabelNaam = 'T021a'")
            ' MoveFirst positions on the T021a row so Row() returns it; Update writes the changed
            ' column back and answers True.
            ds.MoveFirst()
            ds.Row()("cs_Omschrijving") = "Naam"
            Assert.True(ds.Update())
        End Using
        ' A separate connection reads the column back, showing the update reached the database.
        Assert.Equal("Naam", ALDETOR_Algemeen.BuildDataRow("SELECT cs_Omschrijving FROM CConstanten WHERE cs_TabelNaam = 'T021a'", Open())(0))
    End Sub

    <Fact>
    Public Sub J021_2_FillConstantsFromSchemaSaveAndLoad()
        ' GetTempFileName creates the file; deleting it leaves a free path for SaveToFile to
        ' write.
        Dim file = Path.GetTempFileName()
        IO.File.Delete(file)
        Using conn = Open()
            ' Counts all CConstanten rows on the shared connection, before and after the delete
            ' and reload.
            Dim count = Function() CInt(ALDETOR_Algemeen.BuildDataRow("SELECT COUNT(*) FROM CConstanten", conn)(0))
            Dim constanten As New ALDETOR_Constanten(conn)
            ' The fill opens dialogs, which Answers clicks through with Yes and then OK, in the
            ' order they appear.
            Using New Answers("Yes", "OK")
                constanten.VulTabelConstanten(ALDETOR_Constanten.ItemKind.Table, "Test")
            End Using
            Dim filled = count()
            ' GetTablename finds the table that holds a column name and answers empty for an
            ' unknown one.
            Assert.Equal("CConstanten", constanten.GetTablename("cs_VeldNaam"))
            Assert.Equal("", constanten.GetTablename("geen_veld"))
            Dim veld = constanten("CConstanten")("cs_MaxLength")
            ' The tuple compares type code, length, text style and database name of the
            ' cs_MaxLength entry in a single assertion.
            Assert.Equal((TypeCode.Int32, 11, 1, ForbiddenConstants.ConstantenDbName), (veld.DataType, veld.MaxLength, veld.A_TextStyle, veld.DatabaseNaam))
            Assert.Equal(0, constanten("CConstanten")("cs_Omschrijving").A_TextStyle)
            Using New Answers("OK")
                constanten.SaveToFile(file)
            End Using
            ' Removing the rows of one table lowers the count, so the reload has something to
            ' restore.
            conn.Execute("DELETE FROM CConstanten WHERE cs_TabelNaam = 'CConstanten'")
            Assert.True(count() < filled)
            ' The path is typed into the file dialog's text box before OK, and LoadFromFile must
            ' bring back exactly the filled count.
            Using New Answers(file & "|OK", "OK")
                constanten.LoadFromFile()
            End Using
            Assert.Equal(filled, count())
        End Using
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub J021_3_WebResponseAndPageOnAnInProcessRequest()
        Dim response As New Web.IxnotiaWebResponse()
        ' Caret-separated: 0 for success, then each value followed by a caret; -1 marks an error
        ' with its message, and a Nothing value also gives -1.
        Assert.Equal("0^12-ABC-3^4^", response.ToString("12-ABC-3", 4, Nothing))
        Assert.Equal("-1^Niet gevonden", response.ToError("Niet gevonden"))
        Assert.Equal("-1^^x", response.ToString(Nothing, "x"))
        Dim page As New Web.IxnotiaWebPage()
        ' SimpleWorkerRequest builds a request for afspraak.aspx under /planning with a query
        ' string, so ProcessRequest runs without a web server.
        page.ProcessRequest(New System.Web.HttpContext(New System.Web.Hosting.SimpleWorkerRequest("/planning", Path.GetTempPath(), "afspraak.aspx", "id=42&x=a", New StringWriter())))
        ' ShortScriptName drops the extension, UrlPath ends with the directory and a slash, and a
        ' non-numeric parameter answers -1.
        Assert.Equal("afspraak", page.ShortScriptName)
        Assert.Equal("http://127.0.0.1/planning/", page.UrlPath)
        Assert.Equal((42, -1), (page.GetNumericParameterValue("id"), page.GetNumericParameterValue("x")))
        Dim dotted As New Web.IxnotiaWebPage()
        dotted.ProcessRequest(New System.Web.HttpContext(New System.Web.Hosting.SimpleWorkerRequest("/planning.nl", Path.GetTempPath(), "afspraak.aspx", "", New StringWriter())))
        ' A dot in the directory does not change the short name, so it is taken from the file name
        ' alone.
        Assert.Equal("afspraak", dotted.ShortScriptName)
    End Sub

    <Fact>
    Public Sub SolveNorCommandKeepsErrorsOfNonQueryButThrowsFromGetDataTable()
        Dim first = Insert("T021b", "b_Naam")
        Assert.Equal(1, first.ExecuteNonQuery())
        Dim again = Insert("T021b", "b_Naam")
        ' The same key a second time breaks the primary key; ExecuteNonQuery keeps the exception,
        ' sets HasError and answers -1.
        Assert.Equal(-1, again.ExecuteNonQuery())
        Assert.True(again.HasError)
        Assert.Contains("PRIMARY KEY", again.LastException.Message)
        ' GetDataTable lets the SqlException through instead of keeping it.
        Assert.ThrowsAny(Of SqlException)(Function() New SolveNorCommand("SELECT * FROM GeenTabel", False, m_cs).GetDataTable())
        Dim named As New SolveNorCommand("x", False, m_cs)
        ' An unknown name leaves the connection string as it was.
        named.SetConnectionStringByName("GeenNaam")
        Assert.Equal(m_cs, named.ConnectionString)
    End Sub

    <Fact>
    Public Sub SolveNorClientSendsANullText()
        Using client As New SolveNorClient(m_cs)
            client.OpenSqlConnection()
            ' A Nothing string reaches the server as NULL, so COALESCE picks its fallback.
            client.AddSqlParameter("@oms", CStr(Nothing))
            Assert.Equal("leeg", client.GetDataTable("SELECT COALESCE(@oms, 'leeg')").Rows(0)(0))
        End Using
    End Sub

    <Fact>
    Public Sub AldetorDataSetWalksFromTheFirstRowAndKeepsTheSqlError()
        Insert("T021d", "d_Eerste").ExecuteNonQuery() : Insert("T021d", "d_Tweede").ExecuteNonQuery()
        Using conn = Open()
            Dim ds As New ALDETOR_DataSet(conn)
            ds.OpenTable("SELECT * FROM CConstanten WHERE cs_TabelNaam = 'T021d' ORDER BY cs_VeldNaam")
            Dim velden As New List(Of String)
            ' EOF is tested before any move, so the walk starts on the first row without MoveFirst
            ' and visits both rows in name order.
            Do Until ds.EOF()
                velden.Add(CStr(ds.Row()("cs_VeldNaam"))) : ds.MoveNext()
            Loop
            Assert.Equal({"d_Eerste", "d_Tweede"}, velden)
            ' d_Derde is inserted outside the data set and then added again from a copy of row 0;
            ' Update hits the duplicate key and wraps the SqlException as InnerException.
            Insert("T021d", "d_Derde").ExecuteNonQuery()
            Dim dubbel = ds.NewRow()
            dubbel.ItemArray = ds(0).Rows(0).ItemArray
            dubbel("cs_VeldNaam") = "d_Derde"
            ds(0).Rows.Add(dubbel)
            Assert.IsAssignableFrom(Of SqlException)(Assert.Throws(Of Exception)(Function() ds.Update()).InnerException)
        End Using
    End Sub

    <Fact>
    Public Sub AldetorConnectionNeedsUserDatabaseAndServer()
        ' OpenConnection checks the user before the database and reports each missing one with its
        ' own message.
        Assert.Equal("The username is not filled in.", Assert.Throws(Of Exception)(Function() New ALDETOR_DBConnection With {.DatabaseName = "d", .ServerName = "s"}.OpenConnection()).Message)
        Assert.Equal("The databasename is not filled in.", Assert.Throws(Of Exception)(Function() New ALDETOR_DBConnection With {.UserName = "u", .ServerName = "s"}.OpenConnection()).Message)
        ' Execute before opening throws an outer exception whose inner one says the connection is
        ' not valid.
        Dim notOpen = Assert.Throws(Of Exception)(Function() New ALDETOR_DBConnection().Execute("SELECT 1"))
        Assert.Equal(("Exception in ALDETOR_DBConnection during execute.", "Connection not instantiated or not valid to execute query."), (notOpen.Message, notOpen.InnerException.Message))
    End Sub

    ''' <summary>Answers the dialogs the library opens, in order, as a user would: text before '|' typed into the text box, then the named button clicked.</summary>
    Private Class Answers
        Implements IDisposable

        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread inside a modal dialog's loop, so it can
        ''' answer dialogs the library shows.
        ''' </summary>
        Private ReadOnly m_timer As New Timer With {.Interval = 100}
        Private ReadOnly m_answers As Queue(Of String)
        ''' <summary>
        ''' The form last answered, so a dialog that stays open across ticks is answered only once.
        ''' </summary>
        Private m_last As Form

        Public Sub New(ParamArray answers As String())
            m_answers = New Queue(Of String)(answers)
            AddHandler m_timer.Tick, AddressOf Answer
            m_timer.Start()
        End Sub

        Private Sub Answer(sender As Object, e As EventArgs)
            If Application.OpenForms.Count = 0 Then Return
            ' The form opened last is taken as the dialog to answer.
            Dim dialog = Application.OpenForms(Application.OpenForms.Count - 1)
            If dialog Is m_last Then Return
            m_last = dialog
            ' Once the queue is empty, every further dialog is answered with Cancel.
            Dim answer = If(m_answers.Count > 0, m_answers.Dequeue(), "Cancel").Split("|"c)
            If answer.Length > 1 Then dialog.Controls.OfType(Of TextBox)().First().Text = answer(0)
            ' Captions are compared without their & mnemonic marker; when no button matches, the
            ' dialog is closed instead.
            Dim button = dialog.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = answer.Last())
            If button IsNot Nothing Then button.PerformClick() Else dialog.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Disposing the timer stops the answering when the Using block ends.
            m_timer.Dispose()
        End Sub

    End Class

End Class
