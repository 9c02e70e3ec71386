Imports Prinevia.Generic
Imports Prinevia.QuickORM

''' <summary>
''' Marked Serializable so the runtime serializer accepts instances; this class declares no fields
''' of its own, and every value is read and written through the inherited Get/Set helpers by column
''' key.
''' </summary>
<Serializable()>
Public Class DboLijstLayOPOpOuderdomDebRow
  Inherits ExtDataRowMapper(Of DboLijstLayOPOpOuderdomDebRow)

  ''' <summary>
  ''' Held as Short, so only values from -32768 to 32767 fit.
  ''' </summary>
  Public Property filiaalnr As Short
    Get
      ' The key "filiaalnr" is used in the getter, the setter and the notification. Renaming one
      ' without the others would make them refer to different columns.
      Return GetShortValue("filiaalnr")
    End Get
    Set(value As Short)
      ' Or does not short-circuit, so both sides are always evaluated. Both are plain reads, so
      ' the result matches OrElse.
      If (GetShortValue("filiaalnr") <> value) Or OverwriteMode Then
        SetShortValue("filiaalnr", value)
        ' The notification is raised only after the write, so a handler that reads filiaalnr in
        ' response already sees the new value.
        NotifyPropertyChanged("filiaalnr")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Every setter in this class follows the same pattern: write and notify when the value differs,
  ''' or always when OverwriteMode is set. For example, setting debnummer to 5 while it already
  ''' holds 5 does nothing unless OverwriteMode is true, in which case it writes 5 again and still
  ''' raises the notification.
  ''' </summary>
  Public Property debnummer As Integer
    Get
      Return GetIntegerValue("debnummer")
    End Get
    Set(value As Integer)
      If (GetIntegerValue("debnummer") <> value) Or OverwriteMode Then
        SetIntegerValue("debnummer", value)
        NotifyPropertyChanged("debnummer")
      End If
    End Set
  End Property

  ''' <summary>
  ''' The five period amounts, the D columns and Totaal come straight from the source. Nothing in
  ''' this class computes them, and Totaal is kept as read rather than summed from the periods.
  ''' </summary>
  Public Property periode1 As Decimal
    Get
      Return GetDecimalValue("periode1")
    End Get
    Set(value As Decimal)
      ' Decimal equality ignores scale, so setting 1.00 when 1.0 is stored counts as no change.
      ' Nothing is written, and the stored value keeps its old scale unless OverwriteMode forces
      ' the write.
      If (GetDecimalValue("periode1") <> value) Or OverwriteMode Then
        SetDecimalValue("periode1", value)
        NotifyPropertyChanged("periode1")
      End If
    End Set
  End Property

  Public Property periode2 As Decimal
    Get
      Return GetDecimalValue("periode2")
    End Get
    Set(value As Decimal)
      If (GetDecimalValue("periode2") <> value) Or OverwriteMode Then
        SetDecimalValue("periode2", value)
        NotifyPropertyChanged("periode2")
      End If
    End Set
  End Property

  Public Property periode3 As Decimal
    Get
      Return GetDecimalValue("periode3")
    End Get
    Set(value As Decimal)
      If (GetDecimalValue("periode3") <> value) Or OverwriteMode Then
        SetDecimalValue("periode3", value)
        NotifyPropertyChanged("periode3")
      End If
    End Set
  End Property

  Public Property periode4 As Decimal
    Get
      Return GetDecimalValue("periode4")
    End Get
    Set(value As Decimal)
      If (GetDecimalValue("periode4") <> value) Or OverwriteMode Then
        SetDecimalValue("periode4", value)
        NotifyPropertyChanged("periode4")
      End If
    End Set
  End Property

  Public Property periode5 As Decimal
    Get
      Return GetDecimalValue("periode5")
    End Get
    Set(value As Decimal)
      If (GetDecimalValue("periode5") <> value) Or OverwriteMode Then
        SetDecimalValue("periode5", value)
        NotifyPropertyChanged("periode5")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Integer comparison is exact, so any different value, including a sign flip from 3 to -3, is
  ''' written and notified.
  ''' </summary>
  Public Property D1 As Integer
    Get
      Return GetIntegerValue("D1")
    End Get
    Set(value As Integer)
      If (GetIntegerValue("D1") <> value) Or OverwriteMode Then
        SetIntegerValue("D1", value)
        NotifyPropertyChanged("D1")
      End If
    End Set
  End Property

  Public Property D2 As Integer
    Get
      Return GetIntegerValue("D2")
    End Get
    Set(value As Integer)
      If (GetIntegerValue("D2") <> value) Or OverwriteMode Then
        SetIntegerValue("D2", value)
        NotifyPropertyChanged("D2")
      End If
    End Set
  End Property

  Public Property D3 As Integer
    Get
      Return GetIntegerValue("D3")
    End Get
    Set(value As Integer)
      If (GetIntegerValue("D3") <> value) Or OverwriteMode Then
        SetIntegerValue("D3", value)
        NotifyPropertyChanged("D3")
      End If
    End Set
  End Property

  Public Property D4 As Integer
    Get
      Return GetIntegerValue("D4")
    End Get
    Set(value As Integer)
      If (GetIntegerValue("D4") <> value) Or OverwriteMode Then
        SetIntegerValue("D4", value)
        NotifyPropertyChanged("D4")
      End If
    End Set
  End Property

  Public Property D5 As Integer
    Get
      Return GetIntegerValue("D5")
    End Get
    Set(value As Integer)
      If (GetIntegerValue("D5") <> value) Or OverwriteMode Then
        SetIntegerValue("D5", value)
        NotifyPropertyChanged("D5")
      End If
    End Set
  End Property

  Public Property Totaal As Decimal
    Get
      Return GetDecimalValue("Totaal")
    End Get
    Set(value As Decimal)
      ' No setter touches another column. After periode3 goes from 100 to 150, Totaal still holds
      ' its previous value until it is set directly, and it is compared and written on its own
      ' like any other field.
      If (GetDecimalValue("Totaal") <> value) Or OverwriteMode Then
        SetDecimalValue("Totaal", value)
        NotifyPropertyChanged("Totaal")
      End If
    End Set
  End Property

  Public Property rel_Naam As String
    Get
      Return GetStringValue("rel_Naam")
    End Get
    Set(value As String)
      ' String.Equals compares ordinally and case-sensitively, so a change in letter case alone
      ' still writes and notifies. Nothing against any string also counts as a change.
      If Not String.Equals(GetStringValue("rel_Naam"), value) Or OverwriteMode Then
        SetStringValue("rel_Naam", value)
        NotifyPropertyChanged("rel_Naam")
      End If
    End Set
  End Property

  Public Property rel_Contactpers As String
    Get
      Return GetStringValue("rel_Contactpers")
    End Get
    Set(value As String)
      ' Not binds tighter than Or in Visual Basic, so this reads as (Not equal) Or OverwriteMode.
      ' It does not negate the whole condition.
      If Not String.Equals(GetStringValue("rel_Contactpers"), value) Or OverwriteMode Then
        SetStringValue("rel_Contactpers", value)
        NotifyPropertyChanged("rel_Contactpers")
      End If
    End Set
  End Property

  Public Property rel_Telefoonnr As String
    Get
      Return GetStringValue("rel_Telefoonnr")
    End Get
    Set(value As String)
      If Not String.Equals(GetStringValue("rel_Telefoonnr"), value) Or OverwriteMode Then
        SetStringValue("rel_Telefoonnr", value)
        NotifyPropertyChanged("rel_Telefoonnr")
      End If
    End Set
  End Property

  Public Property rel_Mobielnr As String
    Get
      Return GetStringValue("rel_Mobielnr")
    End Get
    Set(value As String)
      If Not String.Equals(GetStringValue("rel_Mobielnr"), value) Or OverwriteMode Then
        ' The key passed to GetStringValue, SetStringValue and NotifyPropertyChanged is the same
        ' string here and in every other property. A listener therefore receives the column name,
        ' which is also the property name.
        SetStringValue("rel_Mobielnr", value)
        NotifyPropertyChanged("rel_Mobielnr")
      End If
    End Set
  End Property

  Public Property rel_EmailAdres As String
    Get
      Return GetStringValue("rel_EmailAdres")
    End Get
    Set(value As String)
      If Not String.Equals(GetStringValue("rel_EmailAdres"), value) Or OverwriteMode Then
        SetStringValue("rel_EmailAdres", value)
        NotifyPropertyChanged("rel_EmailAdres")
      End If
    End Set
  End Property

  Public Property adr_Adres As String
    Get
      Return GetStringValue("adr_Adres")
    End Get
    Set(value As String)
      If Not String.Equals(GetStringValue("adr_Adres"), value) Or OverwriteMode Then
        SetStringValue("adr_Adres", value)
        NotifyPropertyChanged("adr_Adres")
      End If
    End Set
  End Property

  Public Property adr_Nr As String
    Get
      Return GetStringValue("adr_Nr")
    End Get
    Set(value As String)
      If Not String.Equals(GetStringValue("adr_Nr"), value) Or OverwriteMode Then
        SetStringValue("adr_Nr", value)
        NotifyPropertyChanged("adr_Nr")
      End If
    End Set
  End Property

  Public Property adr_Postcode As String
    Get
      Return GetStringValue("adr_Postcode")
    End Get
    Set(value As String)
      If Not String.Equals(GetStringValue("adr_Postcode"), value) Or OverwriteMode Then
        SetStringValue("adr_Postcode", value)
        NotifyPropertyChanged("adr_Postcode")
      End If
    End Set
  End Property

  Public Property adr_Plaats As String
    Get
      Return GetStringValue("adr_Plaats")
    End Get
    Set(value As String)
      If Not String.Equals(GetStringValue("adr_Plaats"), value) Or OverwriteMode Then
        SetStringValue("adr_Plaats", value)
        NotifyPropertyChanged("adr_Plaats")
      End If
    End Set
  End Property

  Public Property adr_Land As String
    Get
      Return GetStringValue("adr_Land")
    End Get
    Set(value As String)
      If Not String.Equals(GetStringValue("adr_Land"), value) Or OverwriteMode Then
        SetStringValue("adr_Land", value)
        NotifyPropertyChanged("adr_Land")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Also Short, so the range is -32768 to 32767.
  ''' </summary>
  Public Property kla_Krediettermijn As Short
    Get
      ' Both Short properties use GetShortValue and SetShortValue, while debnummer and D1 to D5
      ' use the Integer helpers. Changing a property's type means switching its helper pair as
      ' well.
      Return GetShortValue("kla_Krediettermijn")
    End Get
    Set(value As Short)
      If (GetShortValue("kla_Krediettermijn") <> value) Or OverwriteMode Then
        SetShortValue("kla_Krediettermijn", value)
        NotifyPropertyChanged("kla_Krediettermijn")
      End If
    End Set
  End Property

#Region "Extra functies"

  ''' <summary>
  ''' Builds the command without running it. There is no filter and no ORDER BY, so callers must
  ''' filter or sort themselves and cannot rely on row order.
  ''' </summary>
  Public Shared Function GetCommandAll() As ExtSqlCommand
    ' SELECT * ties the returned columns to whatever LijstLayOPOpOuderdomDeb exposes. The string
    ' keys used by the properties above must match those column names exactly, including case
    ' where the source distinguishes it.
    Return ExtSqlCommand.CreateWithParams("SELECT * FROM LijstLayOPOpOuderdomDeb")
  End Function

#End Region

  ''' <summary>
  ''' Passes no row to the base, unlike the DataRow overload below. What the properties read before
  ''' any value is set is left to the base class.
  ''' </summary>
  Public Sub New()
  End Sub

  ''' <summary>
  ''' Wraps a row read from that source; writes go to that row's columns.
  ''' </summary>
  Public Sub New(ByVal dr As DataRow)
    ' The row is handed to the base unchanged. No check is made here on whether it is Nothing or
    ' which columns it carries.
    MyBase.New(dr)
  End Sub

End Class
