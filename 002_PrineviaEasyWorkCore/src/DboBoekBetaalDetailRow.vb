' Maps one row of the BoekBetaalDetail table to typed properties and adds three shared queries
' over that table. Each property reads its column by name through the inherited typed getters and
' writes through the matching setter. The shared functions all filter on an internBepnr and,
' optionally, on a branch number, where -1 means every branch. Because their filters line up, each
' creditor number returned by GetCrediteurenFromBetaling can be passed to
' GetTotaalbedragPerCrediteur and GetRegelsVoorCrediteur to get that creditor's sum and its rows.
Imports Prinevia.QuickORM

<Serializable>
Public Class DboBoekBetaalDetailRow
  Inherits ExtDataRowMapper(Of DboBoekBetaalDetailRow)

  ''' <summary>
  ''' Returns the row type itself, so callers can get it through a shared member without creating an
  ''' instance.
  ''' </summary>
  Public Shared Function EmptyType() As Type
    Return GetType(DboBoekBetaalDetailRow)
  End Function

  Public Sub New()
  End Sub
  ''' <summary>
  ''' Wraps an existing DataRow; GetRegelsVoorCrediteur uses this constructor to turn each fetched
  ''' row into an instance.
  ''' </summary>
  Public Sub New(ByVal dr As DataRow)
    MyBase.New(dr)
  End Sub
#Region "Properties"
  Public Property bepd_Filiaalnr() As System.Int16
    Get
      Return GetShortValue("bepd_Filiaalnr")
    End Get
    Set(Value As System.Int16)
      ' Every property here follows the same setter pattern: the stored value is compared with the
      ' new one, and the write and NotifyPropertyChanged happen only when they differ, so
      ' assigning 3 over 3 does nothing. When OverwriteMode is True, the write and the
      ' notification happen regardless.
      If ((GetShortValue("bepd_Filiaalnr") <> Value) Or OverwriteMode) Then
        SetShortValue("bepd_Filiaalnr", Value)
        NotifyPropertyChanged("bepd_Filiaalnr")
      End If
    End Set
  End Property
  Public Property bepd_Internbepnr() As System.Int32
    Get
      Return GetIntegerValue("bepd_Internbepnr")
    End Get
    Set(Value As System.Int32)
      If ((GetIntegerValue("bepd_Internbepnr") <> Value) Or OverwriteMode) Then
        SetIntegerValue("bepd_Internbepnr", Value)
        NotifyPropertyChanged("bepd_Internbepnr")
      End If
    End Set
  End Property
  Public Property bepd_Boekstuknr() As System.Int32
    Get
      Return GetIntegerValue("bepd_Boekstuknr")
    End Get
    Set(Value As System.Int32)
      If ((GetIntegerValue("bepd_Boekstuknr") <> Value) Or OverwriteMode) Then
        SetIntegerValue("bepd_Boekstuknr", Value)
        NotifyPropertyChanged("bepd_Boekstuknr")
      End If
    End Set
  End Property
  Public Property bepd_Crednr() As System.Int32
    Get
      Return GetIntegerValue("bepd_Crednr")
    End Get
    Set(Value As System.Int32)
      If ((GetIntegerValue("bepd_Crednr") <> Value) Or OverwriteMode) Then
        SetIntegerValue("bepd_Crednr", Value)
        NotifyPropertyChanged("bepd_Crednr")
      End If
    End Set
  End Property
  Public Property bepd_Betalen() As System.Boolean
    Get
      Return GetBooleanValue("bepd_Betalen")
    End Get
    Set(Value As System.Boolean)
      If ((GetBooleanValue("bepd_Betalen") <> Value) Or OverwriteMode) Then
        SetBooleanValue("bepd_Betalen", Value)
        NotifyPropertyChanged("bepd_Betalen")
      End If
    End Set
  End Property
  Public Property bepd_Faktuurnr_Lev() As System.String
    Get
      Return GetStringValue("bepd_Faktuurnr_Lev")
    End Get
    Set(Value As System.String)
      ' String.Equals compares ordinally and case-sensitively and treats Nothing and "" as
      ' different, so replacing "" with Nothing counts as a change and raises the notification.
      If ((Not String.Equals(GetStringValue("bepd_Faktuurnr_Lev"), Value)) Or OverwriteMode) Then
        SetStringValue("bepd_Faktuurnr_Lev", Value)
        NotifyPropertyChanged("bepd_Faktuurnr_Lev")
      End If
    End Set
  End Property
  Public Property bepd_Faktuurdatum() As System.DateTime
    Get
      Return GetDateTimeValue("bepd_Faktuurdatum")
    End Get
    Set(Value As System.DateTime)
      If ((GetDateTimeValue("bepd_Faktuurdatum") <> Value) Or OverwriteMode) Then
        SetDateTimeValue("bepd_Faktuurdatum", Value)
        NotifyPropertyChanged("bepd_Faktuurdatum")
      End If
    End Set
  End Property
  Public Property bepd_Betaaltermijn() As System.Int32
    Get
      Return GetIntegerValue("bepd_Betaaltermijn")
    End Get
    Set(Value As System.Int32)
      If ((GetIntegerValue("bepd_Betaaltermijn") <> Value) Or OverwriteMode) Then
        SetIntegerValue("bepd_Betaaltermijn", Value)
        NotifyPropertyChanged("bepd_Betaaltermijn")
      End If
    End Set
  End Property
  Public Property bepd_OpenstaandSaldo() As System.Decimal
    Get
      Return GetDecimalValue("bepd_OpenstaandSaldo")
    End Get
    Set(Value As System.Decimal)
      If ((GetDecimalValue("bepd_OpenstaandSaldo") <> Value) Or OverwriteMode) Then
        SetDecimalValue("bepd_OpenstaandSaldo", Value)
        NotifyPropertyChanged("bepd_OpenstaandSaldo")
      End If
    End Set
  End Property
  Public Property bepd_Omschrijving() As System.String
    Get
      Return GetStringValue("bepd_Omschrijving")
    End Get
    Set(Value As System.String)
      If ((Not String.Equals(GetStringValue("bepd_Omschrijving"), Value)) Or OverwriteMode) Then
        SetStringValue("bepd_Omschrijving", Value)
        NotifyPropertyChanged("bepd_Omschrijving")
      End If
    End Set
  End Property
  Public Property bepd_Vervallen() As System.Boolean
    Get
      Return GetBooleanValue("bepd_Vervallen")
    End Get
    Set(Value As System.Boolean)
      If ((GetBooleanValue("bepd_Vervallen") <> Value) Or OverwriteMode) Then
        SetBooleanValue("bepd_Vervallen", Value)
        NotifyPropertyChanged("bepd_Vervallen")
      End If
    End Set
  End Property
  Public Property bepd_TeBetalenbedrag() As System.Decimal
    Get
      Return GetDecimalValue("bepd_TeBetalenbedrag")
    End Get
    Set(Value As System.Decimal)
      If ((GetDecimalValue("bepd_TeBetalenbedrag") <> Value) Or OverwriteMode) Then
        SetDecimalValue("bepd_TeBetalenbedrag", Value)
        NotifyPropertyChanged("bepd_TeBetalenbedrag")
      End If
    End Set
  End Property
  Public Property bepd_Specificeren() As System.Boolean
    Get
      Return GetBooleanValue("bepd_Specificeren")
    End Get
    Set(Value As System.Boolean)
      If ((GetBooleanValue("bepd_Specificeren") <> Value) Or OverwriteMode) Then
        SetBooleanValue("bepd_Specificeren", Value)
        NotifyPropertyChanged("bepd_Specificeren")
      End If
    End Set
  End Property
  Public Property bepd_Rekeningnr() As System.String
    Get
      Return GetStringValue("bepd_Rekeningnr")
    End Get
    Set(Value As System.String)
      If ((Not String.Equals(GetStringValue("bepd_Rekeningnr"), Value)) Or OverwriteMode) Then
        SetStringValue("bepd_Rekeningnr", Value)
        NotifyPropertyChanged("bepd_Rekeningnr")
      End If
    End Set
  End Property
#End Region

  ' Vraagt alle crediteuren op die voorkomen IN BoekBetaaldetail bij de gegeven internBepnr
  Public Shared Function GetCrediteurenFromBetaling(dbSession As Prinevia.Common.Data.IDbSession, filiaalnr As Integer, internBepnr As Integer) As List(Of Integer)
    ' Picks one of two queries by the branch filter, binds only the parameters that query uses,
    ' and returns the distinct creditor numbers in ascending order.
    Dim cmdSqlGetCrediteuren As String

    ' -1 marks "no branch filter": with filiaalnr = -1, each creditor of internBepnr across all
    ' branches is returned once, and any other value restricts the result to that branch.
    If filiaalnr = -1 Then
      cmdSqlGetCrediteuren = "
        SELECT DISTINCT bepd_Crednr
        FROM      BoekBetaalDetail
        WHERE     (bepd_Internbepnr = @internBepnr)
        ORDER BY bepd_Crednr"
    Else
      ' bepd_Filiaalnr is also selected here, but the WHERE clause fixes it to one value, so
      ' DISTINCT still yields one row per creditor; only bepd_Crednr is read below.
      cmdSqlGetCrediteuren = "
        SELECT DISTINCT bepd_Filiaalnr, bepd_Crednr
        FROM      BoekBetaalDetail
        WHERE     (bepd_Internbepnr = @internBepnr)
        AND (bepd_Filiaalnr = @filiaalnr)
        ORDER BY bepd_Crednr"
    End If

    Dim cmd As Common.Data.DataCommand = Common.Data.DataCommand.Create(cmdSqlGetCrediteuren)
    cmd.AddParameter("internBepnr", internBepnr)

    ' filiaalnr is bound only on the branch-filtered path, because only that query contains
    ' @filiaalnr.
    If filiaalnr <> -1 Then
      cmd.AddParameter("filiaalnr", filiaalnr)
    End If

    Dim crediteuren As List(Of Integer) = New List(Of Integer)()

    ' The Using block disposes the reader after the loop; when no rows match, the loop never runs
    ' and an empty list is returned.
    Using reader As IDataReader = dbSession.ExecuteReader(cmd)
      While reader.Read()
        crediteuren.Add(CInt(reader("bepd_Crednr")))
      End While
    End Using

    Return crediteuren
  End Function

  ''' <summary>
  ''' Sums bepd_TeBetalenBedrag over one creditor's detail rows within internBepnr, optionally
  ''' limited to one branch by the same -1 convention.
  ''' </summary>
  Public Shared Function GetTotaalbedragPerCrediteur(dbSession As Prinevia.Common.Data.IDbSession, filiaalnr As Integer, internBepnr As Integer, crediteurnr As Integer) As Decimal
    Dim sqlTotBedrPerCred As String

    If filiaalnr = -1 Then
      sqlTotBedrPerCred = "
        Select sum(bepd_TeBetalenBedrag) as totaal from BoekBetaaldetail 
        where bepd_InternBepnr = @internBepnr and bepd_Crednr = @crednr"
    Else
      sqlTotBedrPerCred = "
        Select sum(bepd_TeBetalenBedrag) as totaal from BoekBetaaldetail 
        where bepd_FIliaalnr = @filiaalnr and bepd_InternBepnr = @internBepnr and bepd_Crednr = @crednr"

    End If
    Dim cmd As Common.Data.DataCommand = Common.Data.DataCommand.Create(sqlTotBedrPerCred)

    If filiaalnr <> -1 Then
      cmd.AddParameter("filiaalnr", filiaalnr)
    End If

    cmd.AddParameter("internBepnr", internBepnr)
    cmd.AddParameter("crednr", crediteurnr)

    ' Starts at the Decimal default of 0, which is also the result if the reader yields no row at
    ' all.
    Dim totaalBedrVoorCrediteur As Decimal

    Using reader As IDataReader = dbSession.ExecuteReader(cmd)
      If reader.Read() Then
        ' SUM over zero matching rows returns one row holding NULL, so a creditor without lines
        ' gives 0 instead of passing DBNull to CDec.
        If reader.IsDBNull(0) Then
          totaalBedrVoorCrediteur = 0
        Else
          totaalBedrVoorCrediteur = CDec(reader(0))
        End If
      End If
    End Using

    Return totaalBedrVoorCrediteur
  End Function

  ''' <summary>
  ''' Loads the full detail rows of one creditor within internBepnr, optionally for one branch, and
  ''' wraps each DataRow through the DataRow constructor.
  ''' </summary>
  Public Shared Function GetRegelsVoorCrediteur(dbSession As Prinevia.Common.Data.IDbSession, filiaalnr As Integer, internBepnr As Integer, crediteurnr As Integer) As List(Of DboBoekBetaalDetailRow)
    Dim sqlGetRegels As String


    If filiaalnr = -1 Then
      ' bepd_Crednr is fixed by the WHERE clause, so the ORDER BY effectively sorts by
      ' bepd_Boekstuknr.
      sqlGetRegels = "Select * from BoekBetaaldetail where  bepd_InternBepnr = @internBepnr and bepd_Crednr = @crednr order by bepd_Crednr, bepd_Boekstuknr"
    Else
      sqlGetRegels = "Select * from BoekBetaaldetail where bepd_FIliaalnr = @filiaalnr and bepd_InternBepnr = @internBepnr and bepd_Crednr = @crednr order by bepd_Crednr, bepd_Boekstuknr"
    End If
    Dim cmd As Common.Data.DataCommand = Common.Data.DataCommand.Create(sqlGetRegels)
    If filiaalnr <> -1 Then
      cmd.AddParameter("filiaalnr", filiaalnr)
    End If
    cmd.AddParameter("internBepnr", internBepnr)
    cmd.AddParameter("crednr", crediteurnr)

    ' All matching rows are read into a DataTable in one call; an empty table yields an empty
    ' list.
    Dim dt As DataTable = dbSession.GetDataTable(cmd)
    Dim regels As New List(Of DboBoekBetaalDetailRow)

    For Each dr As DataRow In dt.Rows
      regels.Add(New DboBoekBetaalDetailRow(dr))
    Next

    Return regels
  End Function
End Class
