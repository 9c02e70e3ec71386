' Writes one row per service call into the RdwLog table of a SQL Server database, holding the
' service name, URL, request XML, response XML and a timestamp. LogDienst first runs
' CreateLogTabel, which creates the table and its clustered primary key only when dbo.RdwLog does
' not exist yet. It then inserts the row over the connection string given to the constructor. A
' failure in either step is caught and dropped, so a logging problem never throws back to the
' caller of LogDienst.
Imports Prinevia.QuickORM

Public Class DienstenLogger
  Implements IDienstenLogger

  ''' <summary>
  ''' Set once in the constructor and shared by the create command and the insert command.
  ''' </summary>
  Dim _ConnectionString As String

  Public Sub New(connectionString As String)
    _ConnectionString = connectionString
  End Sub

#Region "Implementatie van interface IDienstenLogger "

  Public Sub LogDienst(dienst As String, url As String, aanvraagXml As String, antwoordXml As String, datumtijd As Date) Implements IDienstenLogger.LogDienst
    Try
      ' The existence check runs before every insert, so each log call costs an extra round trip
      ' to the database.
      CreateLogTabel()
      ' The arguments must stay in the same order as @p0 to @p4 and the column list. rdw_Dienst
      ' allows 128 characters and rdw_Url 1024, and the database rejects longer values.
      Dim cmd As ExtSqlCommand = ExtSqlCommand.CreateWithParams("INSERT INTO RdwLog(" &
                                                              "rdw_Dienst, " &
                                                              "rdw_Url, " &
                                                              "rdw_AanvraagXml, " &
                                                              "rdw_AntwoordXml, " &
                                                              "rdw_DatumTijd) " &
                                                            "VALUES (@p0, @p1, @p2, @p3, @p4)",
                                                            dienst, url, aanvraagXml, antwoordXml, datumtijd)
      cmd.ConnectionString = _ConnectionString
      cmd.ExecuteNonQuery()

    Catch ex As Exception
      'Toch maar niets doen als het logging niet lukt...
    End Try
  End Sub

  Private Sub CreateLogTabel()
    Dim sql As String = "
      IF OBJECT_ID('dbo.RdwLog') IS NULL
      BEGIN
	      CREATE TABLE dbo.RdwLog
	      (
		      rdw_LogId int NOT NULL IDENTITY (1, 1),
		      rdw_Dienst varchar(128) NOT NULL,
		      rdw_Url varchar(1024) NOT NULL,
		      rdw_AanvraagXml nvarchar(MAX) NOT NULL,
		      rdw_AntwoordXml nvarchar(MAX) NOT NULL,
		      rdw_DatumTijd datetime NOT NULL
	      )  ON [PRIMARY]
	      TEXTIMAGE_ON [PRIMARY]
	      ALTER TABLE dbo.RdwLog ADD CONSTRAINT
	      PK_RdwLog PRIMARY KEY CLUSTERED 
	      (
		      rdw_LogId
	      ) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]
      END"

    Dim cmd As New ExtSqlCommand(sql, False, _ConnectionString)
    cmd.ExecuteNonQuery()
  End Sub

#End Region
End Class
