' Loads work-order summaries for a clock-in screen: order number, licence plate text and GUID,
' planned time, the plate's first image and an active flag from the database function
' dbo.GetKlokkenWerkorderIsActief. The three public loaders share one projection and differ in
' filtering, and each result row is wrapped in this mapper. Two private checks query the active
' flag and whether an order passes the branch and status filters. InBehandeling combines the
' database flag with an in-memory override.
Imports Prinevia.QuickORM

<Serializable()>
Public Class DboKlokkenWerkorderData
  Inherits ExtDataRowMapper(Of DboKlokkenWerkorderData)

  Public Shared Function EmptyType() As Type
    Return GetType(DboKlokkenWerkorderData)
  End Function

  ''' <summary>
  ''' Returns Nothing when the order number matches no OrderHeader row. The LEFT JOINs keep an order
  ''' even when it has no plate or image, leaving those columns NULL.
  ''' </summary>
  Public Shared Function GetWerkorder(db As ExtDbContext, werkordernr As Integer) As DboKlokkenWerkorderData
    Dim result As New List(Of DboKlokkenWerkorderData)()

    Dim cmd As ExtSqlCommand = ExtSqlCommand.CreateWithParams("
      SELECT
	      *
      FROM (
	      SELECT OrderHeader.oh_Ordernr AS Werkordernr,
		      Kenteken.ken_Kenteken AS Kenteken,
          Kenteken.ken_GUID as KentekenGuid,
		      OrderHeader.oh_GeplandeTijd AS GeplandeTijd,
		      AfbeeldingKenteken.afbken_Image AS KentekenAfbeelding,
		      dbo.GetKlokkenWerkorderIsActief(OrderHeader.oh_Ordernr) AS IsActief
	      FROM OrderHeader
	      LEFT OUTER JOIN Kenteken
		      ON Kenteken.ken_GUID = OrderHeader.oh_KentekenGuid
	      LEFT OUTER JOIN AfbeeldingKenteken
		      ON AfbeeldingKenteken.afbken_Volgorde = 1
		      AND AfbeeldingKenteken.afbken_Kenteken = Kenteken.ken_Kenteken
	      WHERE (OrderHeader.oh_Ordernr = @p0)
      ) AS tbl
", werkordernr)
    Dim dr As DataRow
    dr = db.GetFirstDataRow(cmd)
    If (dr IsNot Nothing) Then
      Return New DboKlokkenWerkorderData(dr)
    End If
    Return Nothing
  End Function

  ''' <summary>
  ''' maxResult is formatted straight into the SQL text as the TOP count rather than passed as a
  ''' parameter, so it must be a plain integer. The inner query takes the highest order numbers and
  ''' the outer one re-sorts them ascending: with orders 10 to 15 and maxResult 3 it picks 15, 14
  ''' and 13 and returns 13, 14, 15. Returns an empty list when the table is Nothing.
  ''' </summary>
  Public Shared Function GetUitvoerbareWerkorders(db As ExtDbContext, maxResult As Integer, filiaalnr As Integer) As List(Of DboKlokkenWerkorderData)
    Dim result As New List(Of DboKlokkenWerkorderData)()

    Dim cmd As ExtSqlCommand = ExtSqlCommand.CreateWithParams(String.Format("
       SELECT
	          *
          FROM (
	          SELECT TOP {0}
		          OrderHeader.oh_Ordernr AS Werkordernr,
		          Kenteken.ken_Kenteken AS Kenteken,
              Kenteken.ken_GUID as KentekenGuid,
		          OrderHeader.oh_GeplandeTijd AS GeplandeTijd,
		          AfbeeldingKenteken.afbken_Image AS KentekenAfbeelding,
		          dbo.GetKlokkenWerkorderIsActief(OrderHeader.oh_Ordernr) AS IsActief
	          FROM OrderHeader
	          LEFT OUTER JOIN Kenteken
		          ON Kenteken.ken_GUID = OrderHeader.oh_KentekenGuid
	          LEFT OUTER JOIN AfbeeldingKenteken
		          ON AfbeeldingKenteken.afbken_Volgorde = 1
		          AND AfbeeldingKenteken.afbken_Kenteken = Kenteken.ken_Kenteken
	          WHERE (OrderHeader.oh_Soort <> 8)
	          AND (OrderHeader.oh_Status <> 100)
	          AND (OrderHeader.oh_Status <> 40)
	          AND (OrderHeader.oh_Status <> 120)
	          AND (OrderHeader.oh_Filiaalnr = @p0)
            AND EXISTS (SELECT kib_Kenteken FROM Kenteken_IsBinnen WHERE kib_Kenteken = Kenteken.ken_Kenteken AND kib_IsBinnen = 1)
		        --AND (Kenteken.ken_IsBinnen = 1)
	          ORDER BY OrderHeader.oh_Ordernr DESC
          ) AS tbl
          ORDER BY Werkordernr", maxResult), filiaalnr)

    Dim dt As DataTable = db.GetDataTable(cmd)
    If (dt IsNot Nothing) Then
      For Each dr As DataRow In dt.Rows
        result.Add(New DboKlokkenWerkorderData(dr))
      Next
    End If
    Return result
  End Function

  ''' <summary>
  ''' Same projection, limit and ordering as GetUitvoerbareWerkorders, without the Kenteken_IsBinnen
  ''' requirement.
  ''' </summary>
  Public Shared Function GetActieveWerkorders(db As ExtDbContext, maxResult As Integer, filiaalnr As Integer) As List(Of DboKlokkenWerkorderData)
    Dim result As New List(Of DboKlokkenWerkorderData)()

    Dim cmd As ExtSqlCommand = ExtSqlCommand.CreateWithParams(String.Format("
      SELECT
	      *
      FROM (
	      SELECT TOP {0}
		      OrderHeader.oh_Ordernr AS Werkordernr,
		      Kenteken.ken_Kenteken AS Kenteken,
          Kenteken.ken_GUID as KentekenGuid,
		      OrderHeader.oh_GeplandeTijd AS GeplandeTijd,
		      AfbeeldingKenteken.afbken_Image AS KentekenAfbeelding,
		      dbo.GetKlokkenWerkorderIsActief(OrderHeader.oh_Ordernr) AS IsActief
	      FROM OrderHeader
	      LEFT OUTER JOIN Kenteken
		      ON Kenteken.ken_GUID = OrderHeader.oh_KentekenGuid
	      LEFT OUTER JOIN AfbeeldingKenteken
		      ON AfbeeldingKenteken.afbken_Volgorde = 1
		      AND AfbeeldingKenteken.afbken_Kenteken = Kenteken.ken_Kenteken
	      WHERE (OrderHeader.oh_Soort <> 8)
	      AND (OrderHeader.oh_Status <> 100)
	      AND (OrderHeader.oh_Status <> 40)
	      AND (OrderHeader.oh_Status <> 120)
	      AND (OrderHeader.oh_Filiaalnr = @p0)
	      ORDER BY OrderHeader.oh_Ordernr DESC
      ) AS tbl
      ORDER BY Werkordernr", maxResult), filiaalnr)

    Dim dt As DataTable = db.GetDataTable(cmd)
    If (dt IsNot Nothing) Then
      For Each dr As DataRow In dt.Rows
        result.Add(New DboKlokkenWerkorderData(dr))
      Next
    End If
    Return result
  End Function

  ''' <summary>
  ''' False when no row comes back or the function returns NULL. Otherwise any positive value counts
  ''' as active.
  ''' </summary>
  Private Shared Function IsWerkorderKlokkenActief(db As ExtDbContext, werkordernr As Integer) As Boolean
    Dim sql As String = "SELECT dbo.GetKlokkenWerkorderIsActief(@p0)"
    Dim dr As DataRow = db.GetFirstDataRow(sql, werkordernr)
    If (dr Is Nothing OrElse DBNull.Value.Equals(dr(0))) Then
      Return False
    Else
      Return CInt(dr(0)) > 0
    End If
  End Function

  ''' <summary>
  ''' Counts orders with this number in this branch that pass the same type and status exclusions as
  ''' the loaders. True when the count is positive.
  ''' </summary>
  Private Shared Function IsWerkorderBeschikbaar(db As ExtDbContext, filiaalnr As Integer, werkordernr As Integer) As Boolean
    Dim sql As String = "SELECT COUNT(*) FROM OrderHeader WHERE (oh_Filiaalnr = @p0)
                                                  AND (oh_Ordernr = @p1)
                                                  AND (OrderHeader.oh_Soort <> 8)
	                                                AND (OrderHeader.oh_Status <> 100)
	                                                AND (OrderHeader.oh_Status <> 40)
	                                                AND (OrderHeader.oh_Status <> 120)"
    Dim dr As DataRow = db.GetFirstDataRow(sql, filiaalnr, werkordernr)
    If (dr Is Nothing OrElse DBNull.Value.Equals(dr(0))) Then
      Return False
    Else
      Return CInt(dr(0)) > 0
    End If
  End Function

  ''' <summary>
  ''' Unlike KentekenGuid, the Werkordernr, Kenteken and GeplandeTijd setters write only when the
  ''' value differs and never consult OverwriteMode.
  ''' </summary>
  Public Property Werkordernr As Integer
    Get
      Return GetIntegerValue("Werkordernr")
    End Get
    Set(value As Integer)
      If GetIntegerValue("Werkordernr") <> value Then
        SetIntegerValue("Werkordernr", value)
        NotifyPropertyChanged("Werkordernr")
      End If
    End Set
  End Property

  Public Property Kenteken As String
    Get
      Return GetStringValue("Kenteken")
    End Get
    Set(value As String)
      If GetStringValue("Kenteken") <> value Then
        SetStringValue("Kenteken", value)
        NotifyPropertyChanged("Kenteken")
      End If
    End Set
  End Property

  Public Property KentekenGuid As Guid
    Get
      Return GetGUIDValue("KentekenGuid")
    End Get
    Set(value As Guid)
      If GetGUIDValue("KentekenGuid") <> value OrElse OverwriteMode Then
        SetGUIDValue("KentekenGuid", value)
        NotifyPropertyChanged("KentekenGuid")
      End If
    End Set
  End Property

  Public Property GeplandeTijd As Date
    Get
      Return GetDateTimeValue("GeplandeTijd")
    End Get
    Set(value As Date)
      If GetDateTimeValue("GeplandeTijd") <> value Then
        SetDateTimeValue("GeplandeTijd", value)
        NotifyPropertyChanged("GeplandeTijd")
      End If
    End Set
  End Property

  Public Property KentekenAfbeelding As System.Drawing.Bitmap
    Get
      ' Returns Nothing when there is no linked row or the image column is NULL. Otherwise the
      ' stored bytes are decoded as an image.
      If (LinkedDataRow IsNot Nothing AndAlso LinkedDataRow.Item("KentekenAfbeelding") IsNot Nothing AndAlso Not IsDBNull("KentekenAfbeelding")) Then
        Using ms As New System.IO.MemoryStream(DirectCast(LinkedDataRow.Item("KentekenAfbeelding"), Byte()))
          Using bmp As New System.Drawing.Bitmap(ms)
            ' GDI+ needs the source stream to stay open for a stream-based Bitmap. Copying into a
            ' new Bitmap before both Using blocks dispose lets the result outlive the stream.
            Return New System.Drawing.Bitmap(bmp)
          End Using
        End Using
      End If
      Return Nothing
    End Get
    Set(value As System.Drawing.Bitmap)
      ' A non-Nothing image is stored as PNG bytes, whatever its original format, and Nothing
      ' clears the column to DBNull. Either way the row is written directly with no change
      ' notification, and without a linked row nothing happens.
      If (value IsNot Nothing AndAlso LinkedDataRow IsNot Nothing) Then
        Using ms As New System.IO.MemoryStream
          value.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
          LinkedDataRow.Item("KentekenAfbeelding") = ms.ToArray
        End Using
      ElseIf (LinkedDataRow IsNot Nothing) Then
        LinkedDataRow.Item("KentekenAfbeelding") = System.DBNull.Value
      End If
    End Set
  End Property

  ''' <summary>
  ''' In-memory flag only, never saved. It lets the caller mark an order as in progress before the
  ''' database reports it active.
  ''' </summary>
  Private m_OverrideInBehandeling As Boolean = False
  Public Property InBehandeling As Boolean
    Get
      ' True when the database flag is positive or the override is set. Setting False clears only
      ' the override, so an order that the database reports as active still reads as True.
      If (GetIntegerValue("IsActief") > 0) Then
        Return True
      ElseIf (m_OverrideInBehandeling) Then
        Return True
      End If
      Return False
    End Get
    Set(value As Boolean)
      m_OverrideInBehandeling = value
    End Set
  End Property

  Public Sub New()
  End Sub

  Public Sub New(ByVal dr As DataRow)
    MyBase.New(dr)
  End Sub

End Class
