' Maps rows of OpenstaandePostenCrediteuren, OpenstaandePosten and versies onto typed objects
' built on ExtDataRowMapper. Each property reads and writes one named column through the base
' class's typed getters and setters. The two GetOpenstaandePost functions pick one of two SQL
' texts depending on whether filiaalnr is -1, bind their parameters, and wrap the first returned
' row, or return Nothing. GetLatestVersion reads the versies row with the highest version number
' from a connection string rather than a session.
Option Infer Off
Option Explicit On
Option Strict On

Imports Prinevia.Common
Imports Prinevia.Common.Data
Imports Prinevia.QuickORM

''' <summary>
''' One row of OpenstaandePostenCrediteuren. Every property passes its column name as a string, and
''' that name must match a column returned by SELECT *. Renaming a property does not rename the
''' column it reads.
''' </summary>
<Serializable()>
Public Class DboOpenstaandePostenCrediteurenRow
  Inherits ExtDataRowMapper(Of DboOpenstaandePostenCrediteurenRow)

  ''' <summary>
  ''' Returns the runtime type of this row class, so callers can get it without creating an
  ''' instance.
  ''' </summary>
  Public Shared Function EmptyType() As Type
    Return GetType(DboOpenstaandePostenCrediteurenRow)
  End Function

  Public Property FiliaalNr As Short
    Get
      Return Me.GetShortValue("FiliaalNr")
    End Get
    Set(value As Short)
      ' Every setter in these classes follows this pattern. It writes and raises PropertyChanged
      ' only when the new value differs from the stored one, or when OverwriteMode forces it.
      ' Because Or does not short-circuit, the current value is read even in overwrite mode.
      If (Me.GetShortValue("FiliaalNr") <> value) Or Me.OverwriteMode Then
        Me.SetShortValue("FiliaalNr", value)
        Me.NotifyPropertyChanged("FiliaalNr")
      End If
    End Set
  End Property

  Public Property CredNummer As Integer
    Get
      Return Me.GetIntegerValue("CredNummer")
    End Get
    Set(value As Integer)
      If (Me.GetIntegerValue("CredNummer") <> value) Or Me.OverwriteMode Then
        Me.SetIntegerValue("CredNummer", value)
        Me.NotifyPropertyChanged("CredNummer")
      End If
    End Set
  End Property

  Public Property Faktnummer As Integer
    Get
      Return Me.GetIntegerValue("Faktnummer")
    End Get
    Set(value As Integer)
      If (Me.GetIntegerValue("Faktnummer") <> value) Or Me.OverwriteMode Then
        Me.SetIntegerValue("Faktnummer", value)
        Me.NotifyPropertyChanged("Faktnummer")
      End If
    End Set
  End Property

  Public Property Omschrijving As String
    Get
      Return Me.GetStringValue("Omschrijving")
    End Get
    Set(value As String)
      ' The shared String.Equals accepts Nothing on either side and compares ordinally. Nothing to
      ' Nothing is no change, but Nothing to "" is a change, and so is "abc" to "ABC".
      If (Not String.Equals(Me.GetStringValue("Omschrijving"), value)) Or Me.OverwriteMode Then
        Me.SetStringValue("Omschrijving", value)
        Me.NotifyPropertyChanged("Omschrijving")
      End If
    End Set
  End Property

  Public Property FaktDatum As Date
    Get
      Return Me.GetDateTimeValue("FaktDatum")
    End Get
    Set(value As Date)
      ' DateTime equality compares ticks only. A value that differs only in Kind (local versus
      ' UTC) counts as unchanged and raises no notification.
      If (Me.GetDateTimeValue("FaktDatum") <> value) Or Me.OverwriteMode Then
        Me.SetDateTimeValue("FaktDatum", value)
        Me.NotifyPropertyChanged("FaktDatum")
      End If
    End Set
  End Property

  Public Property Betaalterm As Integer
    Get
      Return Me.GetIntegerValue("Betaalterm")
    End Get
    Set(value As Integer)
      If (Me.GetIntegerValue("Betaalterm") <> value) Or Me.OverwriteMode Then
        Me.SetIntegerValue("Betaalterm", value)
        Me.NotifyPropertyChanged("Betaalterm")
      End If
    End Set
  End Property

  Public Property vervallen As String
    Get
      Return Me.GetStringValue("vervallen")
    End Get
    Set(value As String)
      If (Not String.Equals(Me.GetStringValue("vervallen"), value)) Or Me.OverwriteMode Then
        Me.SetStringValue("vervallen", value)
        Me.NotifyPropertyChanged("vervallen")
      End If
    End Set
  End Property

  Public Property dagenoud As Integer
    Get
      Return Me.GetIntegerValue("dagenoud")
    End Get
    Set(value As Integer)
      If (Me.GetIntegerValue("dagenoud") <> value) Or Me.OverwriteMode Then
        Me.SetIntegerValue("dagenoud", value)
        Me.NotifyPropertyChanged("dagenoud")
      End If
    End Set
  End Property

  Public Property LevFaktref As String
    Get
      Return Me.GetStringValue("LevFaktref")
    End Get
    Set(value As String)
      If (Not String.Equals(Me.GetStringValue("LevFaktref"), value)) Or Me.OverwriteMode Then
        Me.SetStringValue("LevFaktref", value)
        Me.NotifyPropertyChanged("LevFaktref")
      End If
    End Set
  End Property

  Public Property Memo As String
    Get
      Return Me.GetStringValue("Memo")
    End Get
    Set(value As String)
      If (Not String.Equals(Me.GetStringValue("Memo"), value)) Or Me.OverwriteMode Then
        Me.SetStringValue("Memo", value)
        Me.NotifyPropertyChanged("Memo")
      End If
    End Set
  End Property

  Public Property Debet As Decimal
    Get
      Return Me.GetDecimalValue("Debet")
    End Get
    Set(value As Decimal)
      ' Decimal equality ignores scale, so setting 1.00 over a stored 1.0 is treated as unchanged
      ' unless OverwriteMode is on.
      If (Me.GetDecimalValue("Debet") <> value) Or Me.OverwriteMode Then
        Me.SetDecimalValue("Debet", value)
        Me.NotifyPropertyChanged("Debet")
      End If
    End Set
  End Property

  Public Property Kredit As Decimal
    Get
      Return Me.GetDecimalValue("Kredit")
    End Get
    Set(value As Decimal)
      If (Me.GetDecimalValue("Kredit") <> value) Or Me.OverwriteMode Then
        Me.SetDecimalValue("Kredit", value)
        Me.NotifyPropertyChanged("Kredit")
      End If
    End Set
  End Property

  Public Property openstaand As Decimal
    Get
      Return Me.GetDecimalValue("openstaand")
    End Get
    Set(value As Decimal)
      If (Me.GetDecimalValue("openstaand") <> value) Or Me.OverwriteMode Then
        Me.SetDecimalValue("openstaand", value)
        Me.NotifyPropertyChanged("openstaand")
      End If
    End Set
  End Property

  Public Property SaldoOnderweg As Decimal
    Get
      Return Me.GetDecimalValue("SaldoOnderweg")
    End Get
    Set(value As Decimal)
      If (Me.GetDecimalValue("SaldoOnderweg") <> value) Or Me.OverwriteMode Then
        Me.SetDecimalValue("SaldoOnderweg", value)
        Me.NotifyPropertyChanged("SaldoOnderweg")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Creates an empty row not backed by a query result.
  ''' </summary>
  Public Sub New()
    MyBase.New()
  End Sub

  ''' <summary>
  ''' Wraps an existing DataRow. This is the path GetOpenstaandePost uses to turn its query result
  ''' into a typed row.
  ''' </summary>
  Public Sub New(ByVal dr As DataRow)
    MyBase.New(dr)
  End Sub

  ''' <summary>
  ''' Finds the open creditor item for crednr and factuurnr, but only if that invoice number does
  ''' not already appear in BoekregelsSub for the given dagboeknr and internnr. A filiaalnr of -1
  ''' drops the branch filter from both the outer query and the subquery. Example: with filiaalnr
  ''' -1, crednr 100 and factuurnr 5, the row is returned unless some BoekregelsSub line in any
  ''' branch with that dagboeknr and internnr has brs_Faktuurnr 5.
  ''' </summary>
  Public Shared Function GetOpenstaandePost(ByVal dbSession As IDbSession, ByVal filiaalnr As Integer, ByVal dagboeknr As Integer, ByVal internnr As Integer, ByVal crednr As Integer, ByVal factuurnr As Integer) As DboOpenstaandePostenCrediteurenRow
    Dim SQL As String
    If filiaalnr = -1 Then
      ' Under standard SQL semantics, a NULL brs_Faktuurnr among the subquery rows makes NOT IN
      ' unknown for every outer row, so no row comes back.
      SQL = "
        SELECT * FROM OpenstaandePostenCrediteuren
        Where faktnummer not in (
          select brs_Faktuurnr from BoekregelsSub where brs_DagBoeknr = @dagboeknr
          And brs_internnr = @internnr
        )
        and crednummer = @crednr
        and faktnummer = @factuurnr"
    Else
      SQL = "
        SELECT * FROM OpenstaandePostenCrediteuren
        Where faktnummer not in (
          select brs_Faktuurnr from BoekregelsSub where brs_Filiaalnr = @filiaalnr and brs_DagBoeknr = @dagboeknr
          and brs_internnr = @internnr
        )
        and crednummer = @crednr AND filiaalnr = @filiaalnr
        and faktnummer = @factuurnr"
    End If
    Dim dc As DataCommand = DataCommand.Create(SQL)
    ' @filiaalnr is bound only when the chosen SQL text refers to it. The -1 text has no such
    ' placeholder.
    If filiaalnr <> -1 Then
      dc.AddParameter("filiaalnr", filiaalnr)
    End If
    dc.AddParameter("dagboeknr", dagboeknr)
    dc.AddParameter("internnr", internnr)
    dc.AddParameter("crednr", crednr)
    dc.AddParameter("factuurnr", factuurnr)
    ' Only the first row is used. With filiaalnr -1 the same invoice number can match in several
    ' branches, and there is no ORDER BY, so which row is picked depends on the database.
    Dim dr As DataRow = dbSession.GetFirstDataRow(dc)
    ' Nothing means no open item matched, which includes the case where the invoice is already
    ' referenced in the journal lines. Callers must check for it.
    If dr Is Nothing Then
      Return Nothing
    Else
      Return New DboOpenstaandePostenCrediteurenRow(dr)
    End If
  End Function

End Class
''' <summary>
''' One row of OpenstaandePosten, the debtor-side counterpart. It is keyed by debnummer instead of a
''' creditor number and also carries aantalaanmaningen and laatstebetalingsdatum.
''' </summary>
<Serializable()>
Public Class DboOpenstaandePostenRow
  Inherits ExtDataRowMapper(Of DboOpenstaandePostenRow)

  Public Shared Function EmptyType() As Type
    Return GetType(DboOpenstaandePostenRow)
  End Function

  ''' <summary>
  ''' Column names here are lower case, unlike the creditor class, and each string must match the
  ''' result column exactly as the mapper looks it up.
  ''' </summary>
  Public Property filiaalnr As Short
    Get
      Return Me.GetShortValue("filiaalnr")
    End Get
    Set(value As Short)
      If (Me.GetShortValue("filiaalnr") <> value) Or Me.OverwriteMode Then
        Me.SetShortValue("filiaalnr", value)
        Me.NotifyPropertyChanged("filiaalnr")
      End If
    End Set
  End Property

  Public Property debnummer As Integer
    Get
      Return Me.GetIntegerValue("debnummer")
    End Get
    Set(value As Integer)
      If (Me.GetIntegerValue("debnummer") <> value) Or Me.OverwriteMode Then
        Me.SetIntegerValue("debnummer", value)
        Me.NotifyPropertyChanged("debnummer")
      End If
    End Set
  End Property

  Public Property faktnummer As Integer
    Get
      Return Me.GetIntegerValue("faktnummer")
    End Get
    Set(value As Integer)
      If (Me.GetIntegerValue("faktnummer") <> value) Or Me.OverwriteMode Then
        Me.SetIntegerValue("faktnummer", value)
        Me.NotifyPropertyChanged("faktnummer")
      End If
    End Set
  End Property

  Public Property faktdatum As Date
    Get
      Return Me.GetDateTimeValue("faktdatum")
    End Get
    Set(value As Date)
      If (Me.GetDateTimeValue("faktdatum") <> value) Or Me.OverwriteMode Then
        Me.SetDateTimeValue("faktdatum", value)
        Me.NotifyPropertyChanged("faktdatum")
      End If
    End Set
  End Property

  Public Property betaalterm As Integer
    Get
      Return Me.GetIntegerValue("betaalterm")
    End Get
    Set(value As Integer)
      If (Me.GetIntegerValue("betaalterm") <> value) Or Me.OverwriteMode Then
        Me.SetIntegerValue("betaalterm", value)
        Me.NotifyPropertyChanged("betaalterm")
      End If
    End Set
  End Property

  Public Property vervallen As String
    Get
      Return Me.GetStringValue("vervallen")
    End Get
    Set(value As String)
      If (Not String.Equals(Me.GetStringValue("vervallen"), value)) Or Me.OverwriteMode Then
        Me.SetStringValue("vervallen", value)
        Me.NotifyPropertyChanged("vervallen")
      End If
    End Set
  End Property

  Public Property dagenoud As Integer
    Get
      Return Me.GetIntegerValue("dagenoud")
    End Get
    Set(value As Integer)
      If (Me.GetIntegerValue("dagenoud") <> value) Or Me.OverwriteMode Then
        Me.SetIntegerValue("dagenoud", value)
        Me.NotifyPropertyChanged("dagenoud")
      End If
    End Set
  End Property

  Public Property aantalaanmaningen As Integer
    Get
      Return Me.GetIntegerValue("aantalaanmaningen")
    End Get
    Set(value As Integer)
      If (Me.GetIntegerValue("aantalaanmaningen") <> value) Or Me.OverwriteMode Then
        Me.SetIntegerValue("aantalaanmaningen", value)
        Me.NotifyPropertyChanged("aantalaanmaningen")
      End If
    End Set
  End Property

  Public Property memo As String
    Get
      Return Me.GetStringValue("memo")
    End Get
    Set(value As String)
      If (Not String.Equals(Me.GetStringValue("memo"), value)) Or Me.OverwriteMode Then
        Me.SetStringValue("memo", value)
        Me.NotifyPropertyChanged("memo")
      End If
    End Set
  End Property

  Public Property debet As Decimal
    Get
      Return Me.GetDecimalValue("debet")
    End Get
    Set(value As Decimal)
      If (Me.GetDecimalValue("debet") <> value) Or Me.OverwriteMode Then
        Me.SetDecimalValue("debet", value)
        Me.NotifyPropertyChanged("debet")
      End If
    End Set
  End Property

  Public Property kredit As Decimal
    Get
      Return Me.GetDecimalValue("kredit")
    End Get
    Set(value As Decimal)
      If (Me.GetDecimalValue("kredit") <> value) Or Me.OverwriteMode Then
        Me.SetDecimalValue("kredit", value)
        Me.NotifyPropertyChanged("kredit")
      End If
    End Set
  End Property

  Public Property openstaand As Decimal
    Get
      Return Me.GetDecimalValue("openstaand")
    End Get
    Set(value As Decimal)
      If (Me.GetDecimalValue("openstaand") <> value) Or Me.OverwriteMode Then
        Me.SetDecimalValue("openstaand", value)
        Me.NotifyPropertyChanged("openstaand")
      End If
    End Set
  End Property

  Public Property saldoonderweg As Decimal
    Get
      Return Me.GetDecimalValue("saldoonderweg")
    End Get
    Set(value As Decimal)
      If (Me.GetDecimalValue("saldoonderweg") <> value) Or Me.OverwriteMode Then
        Me.SetDecimalValue("saldoonderweg", value)
        Me.NotifyPropertyChanged("saldoonderweg")
      End If
    End Set
  End Property

  Public Property laatstebetalingsdatum As Date
    Get
      Return Me.GetDateTimeValue("laatstebetalingsdatum")
    End Get
    Set(value As Date)
      If (Me.GetDateTimeValue("laatstebetalingsdatum") <> value) Or Me.OverwriteMode Then
        Me.SetDateTimeValue("laatstebetalingsdatum", value)
        Me.NotifyPropertyChanged("laatstebetalingsdatum")
      End If
    End Set
  End Property

  Public Sub New()
    MyBase.New()
  End Sub

  Public Sub New(ByVal dr As DataRow)
    MyBase.New(dr)
  End Sub

  ''' <summary>
  ''' Works like the creditor version but filters on debnummer in OpenstaandePosten. The same -1
  ''' rule for filiaalnr applies, as does the NOT IN exclusion based on dagboeknr and internnr.
  ''' </summary>
  Public Shared Function GetOpenstaandePost(ByVal dbSession As IDbSession, ByVal filiaalnr As Integer, ByVal dagboeknr As Integer, ByVal internnr As Integer, ByVal debnummer As Integer, ByVal factuurnr As Integer) As DboOpenstaandePostenRow
    Dim SQL As String
    If filiaalnr = -1 Then
      SQL = "
        SELECT * FROM OpenstaandePosten
        where faktnummer not in ( 
          select brs_Faktuurnr from BoekregelsSub where brs_DagBoeknr = @dagboeknr
          and brs_internnr = @internnr
        )
        and debnummer = @debnummer
        and faktnummer = @faktnummer"
    Else
      SQL = "
        SELECT * FROM OpenstaandePosten
        Where faktnummer not in (
          select brs_Faktuurnr from BoekregelsSub where brs_Filiaalnr = @filiaalnr and brs_DagBoeknr = @dagboeknr
          and brs_internnr = @internnr
        )
        and debnummer = @debnummer AND filiaalnr = @filiaalnr
        and faktnummer = @faktnummer"
    End If
    ' Builds the command with New and CommandText instead of DataCommand.Create. The SQL text is
    ' identical either way, and the parameters are added in a different order than in the creditor
    ' version.
    Dim dc As New DataCommand
    dc.CommandText = SQL
    dc.AddParameter("dagboeknr", dagboeknr)
    dc.AddParameter("internnr", internnr)
    dc.AddParameter("debnummer", debnummer)
    ' The SQL placeholder is @faktnummer, so the factuurnr argument is bound under that name.
    ' Renaming one without the other leaves the placeholder unbound.
    dc.AddParameter("faktnummer", factuurnr)
    ' As in the creditor version, @filiaalnr is bound only when the branch-specific SQL text is in
    ' use.
    If filiaalnr <> -1 Then
      dc.AddParameter("filiaalnr", filiaalnr)
    End If
    ' Takes the first matching row with no ORDER BY, so with filiaalnr -1 the chosen branch is not
    ' fixed.
    Dim dr As DataRow = dbSession.GetFirstDataRow(dc)
    If dr Is Nothing Then
      Return Nothing
    Else
      Return New DboOpenstaandePostenRow(dr)
    End If
  End Function

End Class
''' <summary>
''' One row of the versies table. Unlike the two classes above, it is loaded through a connection
''' string rather than an IDbSession.
''' </summary>
<Serializable()>
Public Class DboVersiesRow
  Inherits ExtDataRowMapper(Of DboVersiesRow)

  ''' <summary>
  ''' The subquery finds the highest ver_versienr, and the outer query returns the rows carrying
  ''' that number, of which the first is wrapped. On an empty table MAX yields NULL, the equality
  ''' matches nothing, and the function returns Nothing.
  ''' </summary>
  Public Shared Function GetLatestVersion(ByVal connectionstring As String) As DboVersiesRow
    ' The command is built and run in a single expression, and no session or transaction from the
    ' callers is involved.
    Dim dr As DataRow = (New ExtSqlCommand("select * from versies where ver_versienr = (select max(ver_versienr) from versies)", False, connectionstring).GetFirstDataRow)
    If dr IsNot Nothing Then
      Return New DboVersiesRow(dr)
    Else
      Return Nothing
    End If
  End Function

  Public Property ver_VersieNr As Integer
    Get
      Return Me.GetIntegerValue("ver_VersieNr")
    End Get
    Set(value As Integer)
      If (Me.GetIntegerValue("ver_VersieNr") <> value) Or Me.OverwriteMode Then
        Me.SetIntegerValue("ver_VersieNr", value)
        Me.NotifyPropertyChanged("ver_VersieNr")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Stored as Short, so values above 32767 cannot be assigned through this property.
  ''' </summary>
  Public Property ver_Buildvan As Short
    Get
      Return Me.GetShortValue("ver_Buildvan")
    End Get
    Set(value As Short)
      If (Me.GetShortValue("ver_Buildvan") <> value) Or Me.OverwriteMode Then
        Me.SetShortValue("ver_Buildvan", value)
        Me.NotifyPropertyChanged("ver_Buildvan")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Also a Short, with the same range limit as ver_Buildvan.
  ''' </summary>
  Public Property ver_BuildTot As Short
    Get
      Return Me.GetShortValue("ver_BuildTot")
    End Get
    Set(value As Short)
      If (Me.GetShortValue("ver_BuildTot") <> value) Or Me.OverwriteMode Then
        Me.SetShortValue("ver_BuildTot", value)
        Me.NotifyPropertyChanged("ver_BuildTot")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Date comparison here follows the same tick-only rule as the other date setters.
  ''' </summary>
  Public Property ver_UpdateDatum As Date
    Get
      Return Me.GetDateTimeValue("ver_UpdateDatum")
    End Get
    Set(value As Date)
      If (Me.GetDateTimeValue("ver_UpdateDatum") <> value) Or Me.OverwriteMode Then
        Me.SetDateTimeValue("ver_UpdateDatum", value)
        Me.NotifyPropertyChanged("ver_UpdateDatum")
      End If
    End Set
  End Property

  Public Property ver_Text As String
    Get
      Return Me.GetStringValue("ver_Text")
    End Get
    Set(value As String)
      ' Compared ordinally and case-sensitively, so a change in letter case alone counts as a
      ' change and raises a notification.
      If (Not String.Equals(Me.GetStringValue("ver_Text"), value)) Or Me.OverwriteMode Then
        Me.SetStringValue("ver_Text", value)
        Me.NotifyPropertyChanged("ver_Text")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Creates an empty version row not backed by a query result.
  ''' </summary>
  Public Sub New()
    MyBase.New()
  End Sub

  ''' <summary>
  ''' Wraps an existing DataRow. GetLatestVersion uses it to turn its query result into a typed row.
  ''' </summary>
  Public Sub New(ByVal dr As DataRow)
    MyBase.New(dr)
  End Sub

End Class
