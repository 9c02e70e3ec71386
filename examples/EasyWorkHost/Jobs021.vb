' Jobs of part 021 TorbeZo (library of 015; ALDETOR and the web pieces have no caller in the repo).
Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports System.Web
Imports TorbeZo
Imports TorbeZo.ALDETOR

Partial Public Class HostJobs

    ''' <summary>J021-1 [table]: SolveNorCommand by connection-string name (query, parameters, stored procedure), SolveNorClient transactions, ALDETOR connection and dataset update.</summary>
    Public Shared Sub J021_1(args As String())
        ' The table name defaults to Relaties; the same value feeds every @tabel parameter and the
        ' quoted literal used with the ALDETOR classes further down.
        Dim tabel = Arg(args, 0, "Relaties")
        ' cs_DatabaseNaam is written as an empty string literal, while the other four columns take
        ' the parameters bound on the next line.
        Dim insert As New SolveNorCommand("INSERT INTO CConstanten (cs_DatabaseNaam, cs_TabelNaam, cs_VeldNaam, cs_Omschrijving, cs_MaxLength) VALUES ('', @tabel, @veld, @oms, @len)")
        insert.SetConnectionStringByName("EasyWork")
        insert.AddSqlParameter("@tabel", tabel) : insert.AddSqlParameter("@veld", "rel_Naam") : insert.AddSqlParameter("@oms", "Naam") : insert.AddSqlParameter("@len", 40)
        Console.WriteLine("SolveNorCommand.ExecuteNonQuery: {0} row(s), HasError {1}", insert.ExecuteNonQuery(), insert.HasError)
        ' Built from the first command's CommandText and resolved ConnectionString, so the
        ' connection-string name is not looked up again. The second argument is False here and
        ' True for sp_tables below, which makes it the switch between plain text and a stored
        ' procedure.
        Dim twice As New SolveNorCommand(insert.CommandText, False, insert.ConnectionString)
        twice.AddSqlParameter("@tabel", tabel) : twice.AddSqlParameter("@veld", "rel_Naam") : twice.AddSqlParameter("@oms", "Naam") : twice.AddSqlParameter("@len", 40)
        ' The same values are inserted a second time. HasError and LastException report how the
        ' command dealt with that, and ?. yields Nothing for the message when no exception was
        ' kept, so the line still prints.
        Console.WriteLine("same key again: {0}, HasError {1}: {2}", twice.ExecuteNonQuery(), twice.HasError, twice.LastException?.Message)
        Dim query = SolveNorCommandFactory.Create(Setting("EasyWork")).CreateCommand("SELECT cs_VeldNaam, cs_Omschrijving, cs_MaxLength FROM CConstanten WHERE cs_TabelNaam = @tabel")
        ' Unlike the untyped calls above, this overload gives the parameter a fixed type, VarChar,
        ' and a size of 40.
        query.AddSqlParameter("@tabel", SqlDbType.VarChar, 40, tabel)
        Dim row = query.GetFirstDataRow()
        Console.WriteLine("GetFirstDataRow: {0} '{1}' {2}", row("cs_VeldNaam"), row("cs_Omschrijving"), row("cs_MaxLength"))
        ' True makes the text the name of a stored procedure, and @table_name becomes its
        ' argument; % is the LIKE wildcard that sp_tables accepts in that argument.
        Dim proc As New SolveNorCommand("sp_tables", True)
        proc.SetConnectionStringByName("EasyWork")
        proc.AddSqlParameter("@table_name", "CConst%")
        ' DataRowCollection is not generic, so Cast(Of DataRow) is needed before Select. The &
        ' operator turns each column object into text, giving entries of the form name (type).
        Console.WriteLine("stored procedure sp_tables @table_name='CConst%': {0}", String.Join(", ", proc.GetDataTable().Rows.Cast(Of DataRow).Select(Function(r) r("TABLE_NAME") & " (" & r("TABLE_TYPE") & ")")))
        Using client As New SolveNorClient()
            client.SetConnectionStringByName("EasyWork")
            ' The connection is opened before the transaction begins, and @tabel is set on the
            ' client before any query text is passed.
            client.OpenSqlConnection()
            client.AddSqlParameter("@tabel", tabel)
            client.BeginTransaction()
            ' RunQuery takes the SQL at call time and uses the parameters already set on the
            ' client; the 50 is written inside the open transaction.
            Console.WriteLine("SolveNorClient in a transaction: {0} row(s) updated", client.RunQuery("UPDATE CConstanten SET cs_MaxLength = 50 WHERE cs_TabelNaam = @tabel"))
            ' The read after the rollback checks it: the printed cs_MaxLength shows whether the 50
            ' was kept.
            client.RollbackTransaction()
            ' The reference to the finished transaction is cleared before the client runs its next
            ' query.
            client.Transaction = Nothing
            ' The parameter list is emptied and @tabel is added once more, so the next query
            ' carries a single @tabel rather than a second one beside the first.
            client.Parameters.Clear() : client.AddSqlParameter("@tabel", tabel)
            Console.WriteLine("after rollback: cs_MaxLength {0}", client.GetDataTable("SELECT cs_MaxLength FROM CConstanten WHERE cs_TabelNaam = @tabel").Rows(0)(0))
        End Using
        ' The ALDETOR connection takes server, database, user and password separately, so they are
        ' split out of the EasyWork connection string.
        Dim cs As New SqlConnectionStringBuilder(Setting("EasyWork"))
        Using conn As New ALDETOR_DBConnection With {.ServerName = cs.DataSource, .DatabaseName = cs.InitialCatalog, .UserName = cs.UserID, .Password = cs.Password}
            Console.WriteLine("ALDETOR_DBConnection.OpenConnection: {0}", conn.OpenConnection())
            Dim ds As New ALDETOR_DataSet(conn)
            ' The table name is put into the SQL as a T-SQL string literal with each quote
            ' doubled. For example, it's becomes 'it''s'.
            ds.OpenTable("SELECT * FROM CConstanten WHERE cs_TabelNaam = '" & tabel.Replace("'", "''") & "'")
            ds.MoveFirst()
            Console.WriteLine("ALDETOR_DataSet: {0} row(s), state {1}", ds.Count(), ds.State)
            ds.Row()("cs_Omschrijving") = "Naam van de relatie"
            ' The new row starts as a copy of the current row's ItemArray. Database and table name
            ' therefore carry over, and only the three columns set on the next line differ.
            Dim nieuw = ds.NewRow()
            nieuw.ItemArray = ds.Row().ItemArray
            nieuw("cs_VeldNaam") = "rel_Plaats" : nieuw("cs_Omschrijving") = "Plaats" : nieuw("cs_MaxLength") = 30
            ' ds(0) is the first table of the set, and the copy is added to its Rows before Update
            ' writes the changes.
            ds(0).Rows.Add(nieuw)
            Console.WriteLine("Update: {0}; now {1} row(s): {2}", ds.Update(), ds.Count(), String.Join(", ", ds(0).Rows.Cast(Of DataRow).Select(Function(r) r("cs_VeldNaam") & "='" & r("cs_Omschrijving") & "'")))
            conn.BeginTransaction()
            ' The delete runs inside the connection's transaction and is rolled back at once. The
            ' count printed after it is read once the rollback is done.
            conn.Execute("DELETE FROM CConstanten WHERE cs_VeldNaam = 'rel_Plaats'")
            conn.RollBack()
            conn.Transaction = Nothing
            Console.WriteLine("Execute DELETE in a transaction, rolled back: {0} row(s) left", ALDETOR_Algemeen.BuildDataTable("SELECT cs_VeldNaam FROM CConstanten WHERE cs_TabelNaam = '" & tabel.Replace("'", "''") & "'", conn).Rows.Count)
            conn.CloseConnection()
        End Using
    End Sub

    ''' <summary>J021-2 [xml]: fill CConstanten from the schema, read constants back, save them to XML and load them again; the dialogs are answered on screen.</summary>
    Public Shared Sub J021_2(args As String())
        Dim file = Arg(args, 0, Path.Combine(Path.GetTempPath(), "J021-2-constanten.xml"))
        ' A file left from an earlier run is removed, so the size printed after SaveToFile belongs
        ' to the new file.
        If IO.File.Exists(file) Then IO.File.Delete(file)
        Dim cs As New SqlConnectionStringBuilder(Setting("EasyWork"))
        Using conn As New ALDETOR_DBConnection With {.ServerName = cs.DataSource, .DatabaseName = cs.InitialCatalog, .UserName = cs.UserID, .Password = cs.Password}
            conn.OpenConnection()
            ' Because this is a lambda, each call runs the COUNT query again; (0) is the single
            ' column of the single row returned.
            Dim count = Function() ALDETOR_Algemeen.BuildDataRow("SELECT COUNT(*) FROM CConstanten", conn)(0)
            Dim constanten As New ALDETOR_Constanten(conn)
            ' The first dialog raised during VulTabelConstanten gets Yes and the second gets OK;
            ' any further dialog gets Cancel.
            Using New UserAtScreen("Yes", "OK")
                constanten.VulTabelConstanten(ALDETOR_Constanten.ItemKind.Table, "EasyWorkHost")
            End Using
            Console.WriteLine("VulTabelConstanten: CConstanten has {0} row(s)", count())
            ' The second call passes a name that is not a column, to show what GetTablename
            ' returns in that case.
            Console.WriteLine("GetTablename(cs_Omschrijving) = {0}; GetTablename(onbekend) = '{1}'", constanten.GetTablename("cs_Omschrijving"), constanten.GetTablename("onbekend"))
            ' The constants are indexed first by table and then by field.
            Dim veld = constanten("CConstanten")("cs_Omschrijving")
            Console.WriteLine("constant CConstanten.cs_Omschrijving: DataType {0}, MaxLength {1}, A_TextStyle {2}, Database {3}", veld.DataType, veld.MaxLength, veld.A_TextStyle, veld.DatabaseNaam)
            Using New UserAtScreen("OK")
                constanten.SaveToFile(file)
            End Using
            Console.WriteLine("SaveToFile: {0} ({1} bytes)", file, New FileInfo(file).Length)
            ' Removes the constants of the CConstanten table itself. The count drops, and
            ' LoadFromFile then has rows to bring back.
            conn.Execute("DELETE FROM CConstanten WHERE cs_TabelNaam = 'CConstanten'")
            Console.WriteLine("deleted the CConstanten constants: {0} row(s) left", count())
            ' LoadFromFile takes no path, so the first dialog gets the file name typed into its
            ' text box followed by OK; the second dialog gets OK.
            Using New UserAtScreen(file & "|OK", "OK")
                constanten.LoadFromFile()
            End Using
            Console.WriteLine("LoadFromFile: {0} row(s)", count())
        End Using
    End Sub

    ''' <summary>J021-3 [page] [query]: the ASP.NET page base and the '^' responses on an in-process request (no web server).</summary>
    Public Shared Sub J021_3(args As String())
        Dim response As New TorbeZo.Web.IxnotiaWebResponse()
        Console.WriteLine("IxnotiaWebResponse: ToString('12-ABC-3', 4) = {0}; ToError('Niet gevonden') = {1}; ReturnValue {2}", response.ToString("12-ABC-3", 4), response.ToError("Niet gevonden"), response.ReturnValue)
        Dim output As New StringWriter()
        ' SimpleWorkerRequest takes the virtual directory, physical directory, page, query string
        ' and a writer. Whatever the response writes ends up in output, so no web server is
        ' involved.
        Dim worker As New Hosting.SimpleWorkerRequest("/planning", Path.GetTempPath(), Arg(args, 0, "afspraak.aspx"), Arg(args, 1, "id=42"), output)
        Dim page As New TorbeZo.Web.IxnotiaWebPage()
        Dim context As New HttpContext(worker)
        ' The page properties printed next are read after ProcessRequest has run on this context.
        page.ProcessRequest(context)
        ' id is in the default query id=42 and x is not, so the two calls show one present value
        ' and one missing value.
        Console.WriteLine("IxnotiaWebPage: ScriptName {0}; ShortScriptName {1}; UrlPath {2}; id {3}; x {4}; Referrer '{5}'",
                          page.ScriptName, page.ShortScriptName, page.UrlPath, page.GetNumericParameterValue("id"), page.GetNumericParameterValue("x"), page.Referrer)
    End Sub

End Class

''' <summary>Answers the modal dialogs a job opens, in order, as a user would: types the text before '|' into the text box, then clicks the named button.</summary>
Friend Class UserAtScreen
    Implements IDisposable

    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread whenever messages are pumped, and that
    ''' includes a modal dialog's own loop. This lets answers arrive while the job's call is still
    ''' blocked in that dialog.
    ''' </summary>
    Private ReadOnly m_timer As New Timer With {.Interval = 200}
    ''' <summary>
    ''' Answers are used in the order the dialogs appear; each has the form text|button or just
    ''' button.
    ''' </summary>
    Private ReadOnly m_answers As Queue(Of String)
    ''' <summary>
    ''' Holds the form answered last, so a dialog still open on the next 200 ms tick is not answered
    ''' a second time.
    ''' </summary>
    Private m_last As Form

    Public Sub New(ParamArray answers As String())
        m_answers = New Queue(Of String)(answers)
        AddHandler m_timer.Tick, AddressOf Answer
        m_timer.Start()
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs)
        If Application.OpenForms.Count = 0 Then Return
        ' The most recently opened form in OpenForms is taken as the dialog to answer.
        Dim dialog = Application.OpenForms(Application.OpenForms.Count - 1)
        If dialog Is m_last Then Return
        m_last = dialog
        ' Once the queue is empty, Cancel is used. Splitting on the bar turns file|OK into two
        ' parts, the text and then the button, and turns Yes into a single part.
        Dim answer = If(m_answers.Count > 0, m_answers.Dequeue(), "Cancel").Split("|"c)
        ' If the dialog's type declares a non-public instance field msgbox_text, its value becomes
        ' the message. For other forms GetField returns Nothing, ?. passes that on, and If falls
        ' back to the joined texts of the dialog's labels.
        Dim message = If(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(dialog),
                         String.Join(" ", dialog.Controls.OfType(Of Label)().Select(Function(l) l.Text)))
        ' message is an Object, hence CStr. CR-LF pairs become ' / ' so that each dialog stays on
        ' one console line.
        Console.WriteLine("  [{0}] {1} -> {2}", dialog.Text, CStr(message).Replace(vbCrLf, " / "), String.Join(" + ", answer))
        ' Only two-part answers type text, and they type it into the first text box of the dialog;
        ' First throws if the dialog has no text box.
        If answer.Length > 1 Then dialog.Controls.OfType(Of TextBox)().First().Text = answer(0)
        ' Mnemonic ampersands are removed, so &Yes matches Yes. Last() is the button name for both
        ' one-part and two-part answers.
        Dim button = dialog.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = answer.Last())
        ' If no button carries that name, for example after an unknown answer, the dialog is
        ' closed instead.
        If button IsNot Nothing Then button.PerformClick() Else dialog.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing the timer stops it, so dialogs opened after the Using block ends are not
        ' answered.
        m_timer.Dispose()
    End Sub

End Class
