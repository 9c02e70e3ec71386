Imports Prinevia.QuickORM
''' <summary>
''' Typed row over ArtikelVrrdGeg, one record per article (avr_InternArtikelnr) and branch
''' (avr_Filiaalnr). Every setter writes and raises NotifyPropertyChanged only when the value
''' differs or OverwriteMode is set.
''' </summary>
<Serializable()>
Public Class DboArtikelVrrdGegRow
  Inherits ExtDataRowMapper(Of DboArtikelVrrdGegRow)

  ''' <summary>
  ''' The branch number is Short here but is passed as Integer to GetArtikelVoorraadgegevens.
  ''' </summary>
  Public Property avr_Filiaalnr As Short
    Get
      ' Each getter and setter addresses the column by a string literal, and the same literal is
      ' passed to NotifyPropertyChanged, so renaming a column means changing all three occurrences
      ' in its property together.
      Return MyBase.GetShortValue("avr_Filiaalnr")
    End Get
    Set(value As Short)
      ' This reads as (Not (old = value)) Or OverwriteMode. Assigning an unchanged value writes
      ' nothing and raises no notification unless OverwriteMode forces it.
      If Not MyBase.GetShortValue("avr_Filiaalnr") = value Or OverwriteMode Then
        ' The value is stored before the notification is raised, so a handler that reads the
        ' property back sees the new value rather than the old one.
        MyBase.SetShortValue("avr_Filiaalnr", value)
        NotifyPropertyChanged("avr_Filiaalnr")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Together with avr_Filiaalnr this forms the pair that GetArtikelVoorraadgegevens filters on, so
  ''' each instance fetched that way stands for one article in one branch.
  ''' </summary>
  Public Property avr_InternArtikelnr As Int32
    Get
      Return MyBase.GetIntegerValue("avr_InternArtikelnr")
    End Get
    Set(value As Int32)
      If Not MyBase.GetIntegerValue("avr_InternArtikelnr") = value Or OverwriteMode Then
        MyBase.SetIntegerValue("avr_InternArtikelnr", value)
        NotifyPropertyChanged("avr_InternArtikelnr")
      End If
    End Set
  End Property

  ''' <summary>
  ''' The stock limits are set independently; nothing in this class keeps avr_Minimaal at or below
  ''' avr_Maximaal, so callers may assign them in either order.
  ''' </summary>
  Public Property avr_Minimaal As Decimal
    Get
      Return MyBase.GetDecimalValue("avr_Minimaal")
    End Get
    Set(value As Decimal)
      ' Decimal equality ignores trailing zeros, so assigning 5.00 over a stored 5.0 counts as
      ' unchanged and writes nothing unless OverwriteMode is set.
      If Not MyBase.GetDecimalValue("avr_Minimaal") = value Or OverwriteMode Then
        MyBase.SetDecimalValue("avr_Minimaal", value)
        NotifyPropertyChanged("avr_Minimaal")
      End If
    End Set
  End Property

  Public Property avr_Maximaal As Decimal
    Get
      Return MyBase.GetDecimalValue("avr_Maximaal")
    End Get
    Set(value As Decimal)
      If Not MyBase.GetDecimalValue("avr_Maximaal") = value Or OverwriteMode Then
        MyBase.SetDecimalValue("avr_Maximaal", value)
        NotifyPropertyChanged("avr_Maximaal")
      End If
    End Set
  End Property

  Public Property avr_GemiddeldeInkoopPrijs As Decimal
    Get
      Return MyBase.GetDecimalValue("avr_GemiddeldeInkoopPrijs")
    End Get
    Set(value As Decimal)
      If Not MyBase.GetDecimalValue("avr_GemiddeldeInkoopPrijs") = value Or OverwriteMode Then
        MyBase.SetDecimalValue("avr_GemiddeldeInkoopPrijs", value)
        NotifyPropertyChanged("avr_GemiddeldeInkoopPrijs")
      End If
    End Set
  End Property

  Public Property avr_PickingLocatieArtikel As String
    Get
      Return MyBase.GetStringValue("avr_PickingLocatieArtikel")
    End Get
    Set(value As String)
      ' String.Equals compares ordinally and case-sensitively, so a change in letter case alone
      ' counts as a change and is written.
      If Not String.Equals(MyBase.GetStringValue("avr_PickingLocatieArtikel"), value) Or OverwriteMode Then
        ' String.Equals treats two Nothing values as equal, so assigning Nothing when the stored
        ' value already reads back as Nothing skips the write and raises no notification.
        MyBase.SetStringValue("avr_PickingLocatieArtikel", value)
        NotifyPropertyChanged("avr_PickingLocatieArtikel")
      End If
    End Set
  End Property

  Public Property avr_Technisch As Decimal
    Get
      Return MyBase.GetDecimalValue("avr_Technisch")
    End Get
    Set(value As Decimal)
      If Not MyBase.GetDecimalValue("avr_Technisch") = value Or OverwriteMode Then
        MyBase.SetDecimalValue("avr_Technisch", value)
        NotifyPropertyChanged("avr_Technisch")
      End If
    End Set
  End Property

  Public Property avr_BesteldeVoorraad As Decimal
    Get
      Return MyBase.GetDecimalValue("avr_BesteldeVoorraad")
    End Get
    Set(value As Decimal)
      If Not MyBase.GetDecimalValue("avr_BesteldeVoorraad") = value Or OverwriteMode Then
        MyBase.SetDecimalValue("avr_BesteldeVoorraad", value)
        NotifyPropertyChanged("avr_BesteldeVoorraad")
      End If
    End Set
  End Property

  Public Property avr_GereserveerdeVoorraad As Decimal
    Get
      Return MyBase.GetDecimalValue("avr_GereserveerdeVoorraad")
    End Get
    Set(value As Decimal)
      If Not MyBase.GetDecimalValue("avr_GereserveerdeVoorraad") = value Or OverwriteMode Then
        MyBase.SetDecimalValue("avr_GereserveerdeVoorraad", value)
        NotifyPropertyChanged("avr_GereserveerdeVoorraad")
      End If
    End Set
  End Property

  Public Property avr_Backorder As Decimal
    Get
      Return MyBase.GetDecimalValue("avr_Backorder")
    End Get
    Set(value As Decimal)
      If Not MyBase.GetDecimalValue("avr_Backorder") = value Or OverwriteMode Then
        MyBase.SetDecimalValue("avr_Backorder", value)
        NotifyPropertyChanged("avr_Backorder")
      End If
    End Set
  End Property

  Public Property avr_BestelBlokkade As Boolean
    Get
      Return MyBase.GetBooleanValue("avr_BestelBlokkade")
    End Get
    Set(value As Boolean)
      If Not MyBase.GetBooleanValue("avr_BestelBlokkade") = value Or OverwriteMode Then
        ' With OverwriteMode off, this write is reached only when the flag actually flips, from
        ' True to False or back.
        MyBase.SetBooleanValue("avr_BestelBlokkade", value)
        NotifyPropertyChanged("avr_BestelBlokkade")
      End If
    End Set
  End Property

  Public Property TmsCreate As DateTime
    Get
      Return MyBase.GetDateTimeValue("TmsCreate")
    End Get
    Set(value As DateTime)
      ' DateTime equality compares ticks and ignores Kind, so the same clock time with a different
      ' Kind is treated as unchanged.
      If Not MyBase.GetDateTimeValue("TmsCreate") = value Or OverwriteMode Then
        MyBase.SetDateTimeValue("TmsCreate", value)
        NotifyPropertyChanged("TmsCreate")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Like TmsCreate, this timestamp changes only when its own setter is used; nothing in this class
  ''' stamps it automatically when other properties are set.
  ''' </summary>
  Public Property TmsUpdate As DateTime
    Get
      Return MyBase.GetDateTimeValue("TmsUpdate")
    End Get
    Set(value As DateTime)
      If Not MyBase.GetDateTimeValue("TmsUpdate") = value Or OverwriteMode Then
        MyBase.SetDateTimeValue("TmsUpdate", value)
        NotifyPropertyChanged("TmsUpdate")
      End If
    End Set
  End Property

  Public Property Uid As Short
    Get
      Return MyBase.GetShortValue("Uid")
    End Get
    Set(value As Short)
      If Not MyBase.GetShortValue("Uid") = value Or OverwriteMode Then
        MyBase.SetShortValue("Uid", value)
        NotifyPropertyChanged("Uid")
      End If
    End Set
  End Property

  Shared Function EmptyType() As Type
    ' Returns the Type object through a shared call, so code that needs the row type does not have
    ' to create an instance first.
    Return GetType(DboArtikelVrrdGegRow)
  End Function

  ''' <summary>
  ''' For example, a call with internartnr 1234 and filiaalnr 2 returns the wrapper for article 1234
  ''' in branch 2, or Nothing when that pair has no row.
  ''' </summary>
  Shared Function GetArtikelVoorraadgegevens(connectionString As String, internartnr As Integer, filiaalnr As Integer) As DboArtikelVrrdGegRow
    ' Stays Nothing when the article has no record for this branch; callers must check before use.
    Dim result As DboArtikelVrrdGegRow = Nothing
    ' The article and branch numbers go in as SQL parameters rather than being concatenated into
    ' the text, and SELECT * brings back every column so the properties above can read theirs by
    ' name.
    Dim csr As New ExtSqlCommand("SELECT * FROM ArtikelVrrdGeg WHERE avr_InternArtikelnr = @artikelnr AND avr_Filiaalnr = @filiaalnr", False, connectionString)
    csr.AddSqlParameter("artikelnr", internartnr)
    csr.AddSqlParameter("filiaalnr", filiaalnr)
    ' Only the first returned row is wrapped; the query has no ORDER BY, so if several rows
    ' matched the same pair, which one comes back is not fixed.
    Dim row = csr.GetFirstDataRow()
    If Not row Is Nothing Then
      result = New DboArtikelVrrdGegRow(row)
    End If
    Return result
  End Function

  ''' <summary>
  ''' Creates a row without a DataRow; what it holds before any property is set depends on the base
  ''' class.
  ''' </summary>
  Public Sub New()
  End Sub

  ''' <summary>
  ''' Used by GetArtikelVoorraadgegevens to wrap a row read from ArtikelVrrdGeg; the DataRow goes
  ''' straight to the base class.
  ''' </summary>
  Public Sub New(dr As DataRow)
    MyBase.New(dr)
  End Sub

End Class
