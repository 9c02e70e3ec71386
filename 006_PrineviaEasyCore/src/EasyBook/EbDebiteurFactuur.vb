' Holds one debtor invoice row and exposes each column as a property that raises PropertyChanged
' when its value changes. It keeps the VAT amount, the payment-discount amount and the discount
' percentage in step with one another. Rows come in through FillByDatarow, either by key via
' GetById or in bulk via GetByJournaalnr, and go out through the EbDebiteurFactuurSave and
' EbDebiteurFactuurDelete stored procedures. The derived amounts depend on the order in which
' setters run, because each setter writes the other backing fields directly from whatever values
' they hold at that moment. A procedure return value of -10 becomes an EbException in both Save
' and Delete.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports Prinevia.QuickORM

Namespace EasyBook
Public Class EbDebiteurFactuur
  Inherits EbObject
  Implements INotifyPropertyChanged
  ''' <summary>
  ''' -1 marks an invoice not yet stored; Save replaces it with the positive key returned by the
  ''' procedure, and FillByDatarow overwrites it from the row.
  ''' </summary>
  Private m_internFactuurnr As Integer = -1
  Public ReadOnly Property InternFactuurnr As Integer
    Get
      Return m_internFactuurnr
    End Get
  End Property

  Private m_filiaalnr As Integer
  Public Property Filiaalnr As Integer
    Get
      Return m_filiaalnr
    End Get
    Set(value As Integer)
      If m_filiaalnr <> value Then
        m_filiaalnr = value
        NotifyPropertyChanged("Filiaalnr")
      End If
    End Set
  End Property

  Private m_debiteurnr As Integer
  Public Property Debiteurnr As Integer
    Get
      Return m_debiteurnr
    End Get
    Set(value As Integer)
      If m_debiteurnr <> value Then
        m_debiteurnr = value
        NotifyPropertyChanged("Debiteurnr")
      End If
    End Set
  End Property

  Private m_factuurnr As Integer
  Public Property Factuurnr As Integer
    Get
      Return m_factuurnr
    End Get
    Set(value As Integer)
      If m_factuurnr <> value Then
        m_factuurnr = value
        NotifyPropertyChanged("Factuurnr")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Unlike the other setters, this one assigns unconditionally and raises no PropertyChanged.
  ''' </summary>
  Private m_nulfactuur As Boolean = False
  Public Property Nulfactuur As Boolean
    Get
      Return m_nulfactuur
    End Get
    Set(value As Boolean)
      m_nulfactuur = value
    End Set
  End Property

  Private m_boekingsdatum As Date
  Public Property Boekingsdatum As Date
    Get
      Return m_boekingsdatum
    End Get
    Set(value As Date)
      If m_boekingsdatum <> value Then
        m_boekingsdatum = value
        NotifyPropertyChanged("Boekingsdatum")
      End If
    End Set
  End Property

  Private m_dagboeknr As Integer
  Public Property Dagboeknr As Integer
    Get
      Return m_dagboeknr
    End Get
    Set(value As Integer)
      If m_dagboeknr <> value Then
        m_dagboeknr = value
        NotifyPropertyChanged("Dagboeknr")
      End If
    End Set
  End Property

  Private m_factuurbedrag As Decimal
  Public Property Factuurbedrag As Decimal
    Get
      Return m_factuurbedrag
    End Get
    Set(value As Decimal)
      If m_factuurbedrag <> value Then
        m_factuurbedrag = value
        NotifyPropertyChanged("Factuurbedrag")
        ' The amount is treated as VAT-inclusive: with a VAT percentage of 21 and an amount of
        ' 121, BtwBedrag becomes 121 / 121 * 21 = 21, and with a 2 percent discount
        ' BedragBetalingskorting becomes (121 - 21) * 2 / 100 = 2. The backing fields are written
        ' directly, so the recalculation in their own setters does not run.
        m_btwBedrag = (m_factuurbedrag / (100 + m_bTWCode.Percentage)) * m_bTWCode.Percentage
        NotifyPropertyChanged("BtwBedrag")
        m_bedragBetalingskorting = (m_factuurbedrag - m_btwBedrag) * m_betalingskortingPercentage / 100
        NotifyPropertyChanged("BedragBetalingskorting")
      End If
    End Set
  End Property

  Private m_journaalnr As Integer
  Public Property Journaalnr As Integer
    Get
      Return m_journaalnr
    End Get
    Set(value As Integer)
      If m_journaalnr <> value Then
        m_journaalnr = value
        NotifyPropertyChanged("Journaalnr")
      End If
    End Set
  End Property

  Private m_boekstuknr As Integer
  Public Property Boekstuknr As Integer
    Get
      Return m_boekstuknr
    End Get
    Set(value As Integer)
      If m_boekstuknr <> value Then
        m_boekstuknr = value
        NotifyPropertyChanged("Boekstuknr")
      End If
    End Set
  End Property

  Private m_betaaltermijn As Integer
  Public Property Betaaltermijn As Integer
    Get
      Return m_betaaltermijn
    End Get
    Set(value As Integer)
      If m_betaaltermijn <> value Then
        m_betaaltermijn = value
        NotifyPropertyChanged("Betaaltermijn")
      End If
    End Set
  End Property

  Private m_betaaltermijnBetalingskorting As Integer
  Public Property BetaaltermijnBetalingskorting As Integer
    Get
      Return m_betaaltermijnBetalingskorting
    End Get
    Set(value As Integer)
      If m_betaaltermijnBetalingskorting <> value Then
        m_betaaltermijnBetalingskorting = value
        NotifyPropertyChanged("BetaaltermijnBetalingskorting")
      End If
    End Set
  End Property

  Private m_datumBetaalopdracht As Date
  Public Property DatumBetaalopdracht As Date
    Get
      Return m_datumBetaalopdracht
    End Get
    Set(value As Date)
      If m_datumBetaalopdracht <> value Then
        m_datumBetaalopdracht = value
        NotifyPropertyChanged("DatumBetaalopdracht")
      End If
    End Set
  End Property

  Private m_betaalopdrachtnr As Integer
  Public Property Betaalopdrachtnr As Integer
    Get
      Return m_betaalopdrachtnr
    End Get
    Set(value As Integer)
      If m_betaalopdrachtnr <> value Then
        m_betaalopdrachtnr = value
        NotifyPropertyChanged("Betaalopdrachtnr")
      End If
    End Set
  End Property

  Private m_betalingAfgeschreven As Boolean
  Public Property BetalingAfgeschreven As Boolean
    Get
      Return m_betalingAfgeschreven
    End Get
    Set(value As Boolean)
      If m_betalingAfgeschreven <> value Then
        m_betalingAfgeschreven = value
        NotifyPropertyChanged("BetalingAfgeschreven")
      End If
    End Set
  End Property

  Private m_bedragKredietbeperking As Decimal
  Public Property BedragKredietbeperking As Decimal
    Get
      Return m_bedragKredietbeperking
    End Get
    Set(value As Decimal)
      If m_bedragKredietbeperking <> value Then
        m_bedragKredietbeperking = value
        NotifyPropertyChanged("BedragKredietbeperking")
      End If
    End Set
  End Property

  Private m_bedragBetalingskorting As Decimal
  Public Property BedragBetalingskorting As Decimal
    Get
      Return m_bedragBetalingskorting
    End Get
    Set(value As Decimal)
      If m_bedragBetalingskorting <> value Then
        m_bedragBetalingskorting = value
        NotifyPropertyChanged("BedragBetalingskorting")
        ' Derives the percentage back from the VAT-exclusive base: with Factuurbedrag 121 and
        ' BtwBedrag 21, an amount of 3 gives 3 * 100 / 100 = 3 percent. With a zero invoice amount
        ' this is skipped and the percentage keeps its old value.
        If Not m_factuurbedrag = 0 Then
          m_betalingskortingPercentage = (m_bedragBetalingskorting * 100) / (m_factuurbedrag - m_btwBedrag)
          NotifyPropertyChanged("BetalingskortingPercentage")
        End If
      End If
    End Set
  End Property

  Private m_specificatienr As Integer
  Public Property Specificatienr As Integer
    Get
      Return m_specificatienr
    End Get
    Set(value As Integer)
      If m_specificatienr <> value Then
        m_specificatienr = value
        NotifyPropertyChanged("Specificatienr")
      End If
    End Set
  End Property

  Private m_factuurdatum As Date
  Public Property Factuurdatum As Date
    Get
      Return m_factuurdatum
    End Get
    Set(value As Date)
      If m_factuurdatum <> value Then
        m_factuurdatum = value
        NotifyPropertyChanged("Factuurdatum")
      End If
    End Set
  End Property

  Private m_aantalAanmaningen As Integer
  Public Property AantalAanmaningen As Integer
    Get
      Return m_aantalAanmaningen
    End Get
    Set(value As Integer)
      If m_aantalAanmaningen <> value Then
        m_aantalAanmaningen = value
        NotifyPropertyChanged("AantalAanmaningen")
      End If
    End Set
  End Property

  Private m_memo As String = ""
  Public Property Memo As String
    Get
      Return m_memo
    End Get
    Set(value As String)
      If m_memo <> value Then
        m_memo = value
        NotifyPropertyChanged("Memo")
      End If
    End Set
  End Property

  Private m_definitief As Boolean
  Public Property Definitief As Boolean
    Get
      Return m_definitief
    End Get
    Set(value As Boolean)
      If m_definitief <> value Then
        m_definitief = value
        NotifyPropertyChanged("Definitief")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Visual Basic runs instance field initializers after MyBase.New, so Context is already set when
  ''' the code with id 2 is fetched; every new instance starts with that code until BTWCode is
  ''' assigned.
  ''' </summary>
  Private m_bTWCode As EbBTWCode = EbBTWCode.GetById(Context, 2)
  ''' <summary>
  ''' Exposes only the code number. The setter always reloads the EbBTWCode by id, even for an
  ''' unchanged value, and recomputes BtwBedrag and BedragBetalingskorting from the current amount
  ''' and discount percentage.
  ''' </summary>
  Public Property BTWCode As Integer
    Get
      Return m_bTWCode.Btwcode
    End Get
    Set(value As Integer)
      m_bTWCode = EbBTWCode.GetById(Context, value)
      NotifyPropertyChanged("BTWCode")
      m_btwBedrag = (m_factuurbedrag / (100 + m_bTWCode.Percentage)) * m_bTWCode.Percentage
      NotifyPropertyChanged("BtwBedrag")
      m_bedragBetalingskorting = (m_factuurbedrag - m_btwBedrag) * m_betalingskortingPercentage / 100
      NotifyPropertyChanged("BedragBetalingskorting")
    End Set
  End Property

  ''' <summary>
  ''' Gives the whole EbBTWCode object, including the Percentage used in the VAT calculation.
  ''' </summary>
  ReadOnly Property BTWCodeClass As EbBTWCode
    Get
      Return m_bTWCode
    End Get
  End Property

  Private m_btwBedrag As Decimal
  ''' <summary>
  ''' Setting this directly leaves the discount amount untouched, and any later change to
  ''' Factuurbedrag or BTWCode overwrites it with the computed value.
  ''' </summary>
  Public Property BtwBedrag As Decimal
    Get
      Return m_btwBedrag
    End Get
    Set(value As Decimal)
      If m_btwBedrag <> value Then
        m_btwBedrag = value
        NotifyPropertyChanged("BtwBedrag")
      End If
    End Set
  End Property

  Private m_betalingskortingPercentage As Decimal
  Public Property BetalingskortingPercentage As Decimal
    Get
      Return m_betalingskortingPercentage
    End Get
    Set(value As Decimal)
      If m_betalingskortingPercentage <> value Then
        m_betalingskortingPercentage = value
        NotifyPropertyChanged("BetalingskortingPercentage")
        ' Recomputes the amount from the VAT-exclusive base: a base of 100 at 2.5 percent gives
        ' 2.5. Writing the backing field avoids looping back into the BedragBetalingskorting
        ' setter, which would derive the percentage again.
        m_bedragBetalingskorting = (m_factuurbedrag - m_btwBedrag) * m_betalingskortingPercentage / 100
        NotifyPropertyChanged("BedragBetalingskorting")
      End If
    End Set
  End Property

#Region " CONSTRUCTORS & FACTORY METHODS "
  ' ============= CONSTRUCTORS & FACTORY METHODS ============= '

  Public Sub New(context As EbContext)
    MyBase.New(context)
  End Sub

  ''' <summary>
  ''' Builds an unsaved zero invoice for context.Filiaalnr, with booking and invoice dates of today
  ''' and the day book from EbDagboek.GetVerkoopboek. Its number comes from the EbVolgnummer named
  ''' Nulfactuurnr. The Nulfactuur flag is part of every lookup key, so this number is looked up
  ''' separately from ordinary invoice numbers. Nothing is saved here.
  ''' </summary>
  Public Shared Function CreateNulfactuur(context As EbContext, debiteurnr As Integer) As EbDebiteurFactuur
    Dim nb As New EbDebiteurFactuur(context) With _
    {
    .Filiaalnr = context.Filiaalnr,
    .Debiteurnr = debiteurnr,
    .Boekingsdatum = Now().Date,
    .Factuurdatum = Now.Date,
    .DatumBetaalopdracht = #1/1/1980#,
    .Dagboeknr = EbDagboek.GetVerkoopboek(context).Dagboeknr
    }
    Dim v As New EbVolgnummer(context, "Nulfactuurnr")
    nb.Factuurnr = v.Volgnummer
    nb.Nulfactuur = True
    ' Set last so the recalculation uses the zero code; with Factuurbedrag still 0, both derived
    ' amounts stay 0.
    nb.BTWCode = EbBTWCode.GetNul(context).Btwcode
    Return nb
  End Function

  ''' <summary>
  ''' A Nothing row leaves every field at its default, so the object looks new with InternFactuurnr
  ''' -1; GetById relies on this when no row matches.
  ''' </summary>
  Public Sub New(context As EbContext, dr As DataRow)
    MyBase.New(context)
    FillByDatarow(dr)
  End Sub

  Private Sub FillByDatarow(dr As DataRow)
    If dr Is Nothing Then Exit Sub
    ' InternFactuurnr has no setter, so its backing field is filled directly; most other
    ' assignments go through setters and raise PropertyChanged while loading.
    m_internFactuurnr = dr("InternFactuurnr")
    Filiaalnr = dr("Filiaalnr")
    Debiteurnr = dr("debiteurnr")
    Factuurnr = dr("Factuurnr")
    m_nulfactuur = dr("Nulfactuur")
    Boekingsdatum = CDate(dr("Boekingsdatum"))
    Dagboeknr = dr("Dagboeknr")
    ' Factuurbedrag must be set before BedragBetalingskorting. Its setter derives BtwBedrag from
    ' the code currently held and resets the discount amount from the percentage. The stored
    ' discount amount is then applied, and the percentage is derived back from it.
    Factuurbedrag = CDec(dr("Factuurbedrag"))
    Journaalnr = dr("Journaalnr")
    Boekstuknr = dr("Boekstuknr")
    Betaaltermijn = dr("Betaaltermijn")
    BetaaltermijnBetalingskorting = dr("BetaaltermijnBetalingskorting")
    DatumBetaalopdracht = CDate(dr("DatumBetaalopdracht"))
    Betaalopdrachtnr = dr("Betaalopdrachtnr")
    BetalingAfgeschreven = CBool(dr("BetalingAfgeschreven"))
    BedragKredietbeperking = CDec(dr("BedragKredietbeperking"))
    BedragBetalingskorting = CDec(dr("BedragBetalingskorting"))
    Specificatienr = dr("Specificatienr")
    Factuurdatum = CDate(dr("Factuurdatum"))
    AantalAanmaningen = dr("AantalAanmaningen")
    Memo = dr("Memo")
    Definitief = CBool(dr("Definitief"))
  End Sub
#End Region
#Region " OBJECT MANAGEMENT "
  ' ============= OBJECT MANAGEMENT ============= '
  Private Shared Function GetDatarowById(context As EbContext, filiaalnr As Integer, debiteurnr As Integer, factuurnr As Integer, nulfactuur As Boolean) As DataRow
    ' Looks up one row by Filiaalnr, Debiteurnr, Factuurnr and the Nulfactuur flag. Exists reads a
    ' Nothing result as no match, and GetById passes it on to build a blank object.
    Dim sqlCommand As New ExtSqlCommand(My.Resources.SqlStatements.GetEbDebiteurFactuurById, False, context.ConnectionString)
    sqlCommand.AddSqlParameter("@filiaalnr", filiaalnr)
    sqlCommand.AddSqlParameter("@debiteurnr", debiteurnr)
    sqlCommand.AddSqlParameter("@factuurnr", factuurnr)
    sqlCommand.AddSqlParameter("@nulfactuur", nulfactuur)
    Return sqlCommand.GetFirstDataRow
  End Function

  ''' <summary>
  ''' Runs on a command built from the context's connection string.
  ''' </summary>
  Public Function Save() As Integer
    Return Save(Nothing)
  End Function

  ''' <summary>
  ''' A given connection replaces the one built from Context.ConnectionString, so several saves can
  ''' share it. Returns the ExecuteNonQuery row count, while the procedure's return value carries
  ''' the outcome: -10 for an invoice that is already final, or a positive key for a new row.
  ''' </summary>
  Public Function Save(ByVal connection As ExtSqlConnection) As Integer
    Dim sqlCommand As New ExtSqlCommand("EbDebiteurFactuurSave", True, Context.ConnectionString)
    If Not connection Is Nothing Then sqlCommand.Connection = connection
    sqlCommand.AddSqlParameter("@internfactuurnr", InternFactuurnr)
    sqlCommand.AddSqlParameter("@filiaalnr", Filiaalnr)
    sqlCommand.AddSqlParameter("@debiteurnr", Debiteurnr)
    sqlCommand.AddSqlParameter("@factuurnr", Factuurnr)
    sqlCommand.AddSqlParameter("@nulfactuur", Nulfactuur)
    sqlCommand.AddSqlParameter("@boekingsdatum", Boekingsdatum)
    sqlCommand.AddSqlParameter("@dagboeknr", Dagboeknr)
    sqlCommand.AddSqlParameter("@factuurbedrag", Factuurbedrag)
    sqlCommand.AddSqlParameter("@journaalnr", Journaalnr)
    sqlCommand.AddSqlParameter("@boekstuknr", Boekstuknr)
    sqlCommand.AddSqlParameter("@betaaltermijn", Betaaltermijn)
    sqlCommand.AddSqlParameter("@datumBetaalopdracht", DatumBetaalopdracht)
    sqlCommand.AddSqlParameter("@betaalopdrachtnr", Betaalopdrachtnr)
    sqlCommand.AddSqlParameter("@betalingAfgeschreven", BetalingAfgeschreven)
    sqlCommand.AddSqlParameter("@bedragKredietbeperking", BedragKredietbeperking)
    sqlCommand.AddSqlParameter("@betaaltermijnBetalingskorting", BetaaltermijnBetalingskorting)
    sqlCommand.AddSqlParameter("@bedragBetalingskorting", BedragBetalingskorting)
    sqlCommand.AddSqlParameter("@specificatienr", Specificatienr)
    sqlCommand.AddSqlParameter("@factuurdatum", Factuurdatum)
    sqlCommand.AddSqlParameter("@aantalAanmaningen", AantalAanmaningen)
    ' Memo is sent as NVarChar with size 1024.
    sqlCommand.AddSqlParameter("@memo", SqlDbType.NVarChar, 1024, Memo)
    sqlCommand.AddSqlParameter("@medewerkernr", Context.Medewerkernr)
    sqlCommand.AddSqlParameter("@definitief", Definitief)
    ' A ReturnValue parameter captures the integer the procedure returns, separately from the
    ' affected-row count.
    Dim returnValue As New SqlParameter("@returnValue", SqlDbType.Int) With {.Direction = ParameterDirection.ReturnValue}
    sqlCommand.Parameters.Add(returnValue)
    Dim i As Integer = sqlCommand.ExecuteNonQuery
    Dim r As Integer = returnValue.Value
    ' Thrown after the procedure ran but before any object state changes, so InternFactuurnr stays
    ' as it was.
    If r = -10 Then
      Throw New EbException(EbExceptionCode.DebiteurFactuurKanNietGewijzigdWorden, "De verkoopfactuur is al definitief.")
    End If
    ' Only the first save of a new object adopts the returned key; later saves keep the existing
    ' one, whatever the procedure returns.
    If m_internFactuurnr = -1 And r > 0 Then
      m_internFactuurnr = r
      NotifyPropertyChanged("InternFactuurnr")
    End If
    Return i
  End Function

  ''' <summary>
  ''' Shared, so a row can be deleted by key without loading it; a -10 return value raises
  ''' EbException with the cannot-be-deleted code.
  ''' </summary>
  Public Shared Function Delete(context As EbContext, filiaalnr As Integer, debiteurnr As Integer, factuurnr As Integer, nulfactuur As Boolean) As Integer
    Dim sqlCommand As New ExtSqlCommand("EbDebiteurFactuurDelete", True, context.ConnectionString)
    sqlCommand.AddSqlParameter("@filiaalnr", filiaalnr)
    sqlCommand.AddSqlParameter("@debiteurnr", debiteurnr)
    sqlCommand.AddSqlParameter("@factuurnr", factuurnr)
    sqlCommand.AddSqlParameter("@nulfactuur", nulfactuur)
    Dim returnValue As New SqlParameter("@returnValue", SqlDbType.Int) With {.Direction = ParameterDirection.ReturnValue}
    sqlCommand.Parameters.Add(returnValue)
    Dim i As Integer = sqlCommand.ExecuteNonQuery
    Dim r As SqlInt32 = returnValue.SqlValue
    If r.Value = -10 Then
      Throw New EbException(EbExceptionCode.DebiteurFactuurKanNietVerwijderdWorden, "De verkoopfactuur is al definitief.")
    End If

    Return i
  End Function

  ''' <summary>
  ''' Never returns Nothing: when no row matches, the result is a blank object with InternFactuurnr
  ''' -1, so test with Exists first.
  ''' </summary>
  Public Shared Function GetById(context As EbContext, filiaalnr As Integer, debiteurnr As Integer, factuurnr As Integer, nulfactuur As Boolean) As EbDebiteurFactuur
    Return New EbDebiteurFactuur(context, GetDatarowById(context, filiaalnr, debiteurnr, factuurnr, nulfactuur))
  End Function

  ''' <summary>
  ''' Builds one object per returned row, in query order; an empty result gives an empty list. The
  ''' flag is sent as 1 or 0.
  ''' </summary>
  Public Shared Function GetByJournaalnr(context As EbContext, journaalnr As Integer, definitief As Boolean) As BindingList(Of EbDebiteurFactuur)
    Dim lb As New BindingList(Of EbDebiteurFactuur)
    Dim sqlCommand As New ExtSqlCommand(My.Resources.SqlStatements.GetEbDebiteurFactuurByJournaalnr, False, context.ConnectionString)
    sqlCommand.AddSqlParameter("@journaalnr", journaalnr)
    sqlCommand.AddSqlParameter("@definitief", CInt(IIf(definitief, 1, 0)))
    Dim resultTable As DataTable = sqlCommand.GetDataTable
    For Each resultRow As DataRow In resultTable.Rows
      lb.Add(New EbDebiteurFactuur(context, resultRow))
    Next
    Return lb
  End Function

  Public Shared Function Exists(context As EbContext, filiaalnr As Integer, debiteurnr As Integer, factuurnr As Integer, nulfactuur As Boolean) As Boolean
    Return Not GetDatarowById(context, filiaalnr, debiteurnr, factuurnr, nulfactuur) Is Nothing
  End Function

#End Region

#Region " INotifyPropertyChanged "
  Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
  ''' <summary>
  ''' Raised by the setters and by Save, sometimes several times in one call when derived amounts
  ''' change too.
  ''' </summary>
  Private Sub NotifyPropertyChanged(info As String)
    RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
  End Sub
#End Region

End Class
End Namespace
