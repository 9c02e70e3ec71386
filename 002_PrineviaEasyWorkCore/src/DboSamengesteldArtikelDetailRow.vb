' Maps one detail row, tied by sgad_sga_id to a parent Guid, onto typed properties for
' identifiers, line numbers, article data, prices, discounts, quantities, units and codes. Each
' property reads and writes the wrapped row by column name. Getters return the base mapper's typed
' value. Setters compare the new value with the stored one and write and raise
' NotifyPropertyChanged only on a change or when OverwriteMode is set. Nothing in the class
' derives one column from another, so prices, totals and quantities stay exactly as each caller
' sets them.
Imports Prinevia.QuickORM

<Serializable>
Public Class DboSamengesteldArtikelDetailRow
  Inherits ExtDataRowMapper(Of DboSamengesteldArtikelDetailRow)

#Region "Columns"
  ''' <summary>
  ''' Guid comparison is by value, so assigning a different Guid instance with the same value is no
  ''' change and raises no event.
  ''' </summary>
  Public Property sgad_id() As Guid
    Get
      Return Me.GetGUIDValue("sgad_id")
    End Get
    Set(ByVal value As Guid)
      If (Me.GetGUIDValue("sgad_id") <> value) Or OverwriteMode Then
        Me.SetGUIDValue("sgad_id", value)
        Me.NotifyPropertyChanged("sgad_id")
      End If
    End Set
  End Property

  ''' <summary>
  ''' No check ties this Guid to an existing DboSamengesteldArtikelRow; the value is stored exactly
  ''' as assigned.
  ''' </summary>
  Public Property sgad_sga_id() As Guid
    Get
      Return Me.GetGUIDValue("sgad_sga_id")
    End Get
    Set(ByVal value As Guid)
      If (Me.GetGUIDValue("sgad_sga_id") <> value) Or OverwriteMode Then
        Me.SetGUIDValue("sgad_sga_id", value)
        Me.NotifyPropertyChanged("sgad_sga_id")
      End If
    End Set
  End Property

  ''' <summary>
  ''' sgad_Regelnr and sgad_InternRegelnr are separate columns: setting one never changes the other,
  ''' and neither is checked for uniqueness.
  ''' </summary>
  Public Property sgad_Regelnr() As Integer
    Get
      Return Me.GetIntegerValue("sgad_Regelnr")
    End Get
    Set(ByVal value As Integer)
      If (Me.GetIntegerValue("sgad_Regelnr") <> value) Or OverwriteMode Then
        Me.SetIntegerValue("sgad_Regelnr", value)
        Me.NotifyPropertyChanged("sgad_Regelnr")
      End If
    End Set
  End Property

  Public Property sgad_InternRegelnr() As Integer
    Get
      Return Me.GetIntegerValue("sgad_InternRegelnr")
    End Get
    Set(ByVal value As Integer)
      If (Me.GetIntegerValue("sgad_InternRegelnr") <> value) Or OverwriteMode Then
        Me.SetIntegerValue("sgad_InternRegelnr", value)
        Me.NotifyPropertyChanged("sgad_InternRegelnr")
      End If
    End Set
  End Property

  ''' <summary>
  ''' sgad_InternArtikelnr is an Integer while sgad_Artikelnr below is a String; the class stores
  ''' them independently and does not keep them in step.
  ''' </summary>
  Public Property sgad_InternArtikelnr() As Integer
    Get
      Return Me.GetIntegerValue("sgad_InternArtikelnr")
    End Get
    Set(ByVal value As Integer)
      If (Me.GetIntegerValue("sgad_InternArtikelnr") <> value) Or OverwriteMode Then
        Me.SetIntegerValue("sgad_InternArtikelnr", value)
        Me.NotifyPropertyChanged("sgad_InternArtikelnr")
      End If
    End Set
  End Property

  Public Property sgad_Artikelnr() As String
    Get
      Return Me.GetStringValue("sgad_Artikelnr")
    End Get
    Set(ByVal value As String)
      ' Shared String.Equals compares ordinally and case-sensitively, and treats Nothing as equal
      ' only to Nothing. Replacing "abc" with "ABC", or Nothing with an empty string, therefore
      ' counts as a change and notifies.
      If Not String.Equals(Me.GetStringValue("sgad_Artikelnr"), value) Or OverwriteMode Then
        Me.SetStringValue("sgad_Artikelnr", value)
        Me.NotifyPropertyChanged("sgad_Artikelnr")
      End If
    End Set
  End Property

  Public Property sgad_Omschrijving() As String
    Get
      Return Me.GetStringValue("sgad_Omschrijving")
    End Get
    Set(ByVal value As String)
      If Not String.Equals(Me.GetStringValue("sgad_Omschrijving"), value) Or OverwriteMode Then
        Me.SetStringValue("sgad_Omschrijving", value)
        Me.NotifyPropertyChanged("sgad_Omschrijving")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Decimal &lt;&gt; compares numeric value and ignores scale, so assigning 12.50 where 12.5 is
  ''' stored counts as no change. The stored scale changes only under OverwriteMode.
  ''' </summary>
  Public Property sgad_BrutoprijsArtikelStam() As Decimal
    Get
      Return Me.GetDecimalValue("sgad_BrutoprijsArtikelStam")
    End Get
    Set(ByVal value As Decimal)
      If (Me.GetDecimalValue("sgad_BrutoprijsArtikelStam") <> value) Or OverwriteMode Then
        Me.SetDecimalValue("sgad_BrutoprijsArtikelStam", value)
        Me.NotifyPropertyChanged("sgad_BrutoprijsArtikelStam")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Each Oorspronkelijk column sits beside its current counterpart but holds a separate value. No
  ''' setter copies one into the other, so the first value stays only as long as nothing assigns it
  ''' again.
  ''' </summary>
  Public Property sgad_BrutoprijsOorspronkelijk() As Decimal
    Get
      Return Me.GetDecimalValue("sgad_BrutoprijsOorspronkelijk")
    End Get
    Set(ByVal value As Decimal)
      If (Me.GetDecimalValue("sgad_BrutoprijsOorspronkelijk") <> value) Or OverwriteMode Then
        Me.SetDecimalValue("sgad_BrutoprijsOorspronkelijk", value)
        Me.NotifyPropertyChanged("sgad_BrutoprijsOorspronkelijk")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Setting sgad_Brutoprijs recomputes nothing: sgad_Nettoprijs and sgad_RegelTotaal keep their
  ''' old values until they are assigned as well.
  ''' </summary>
  Public Property sgad_Brutoprijs() As Decimal
    Get
      Return Me.GetDecimalValue("sgad_Brutoprijs")
    End Get
    Set(ByVal value As Decimal)
      If (Me.GetDecimalValue("sgad_Brutoprijs") <> value) Or OverwriteMode Then
        Me.SetDecimalValue("sgad_Brutoprijs", value)
        Me.NotifyPropertyChanged("sgad_Brutoprijs")
      End If
    End Set
  End Property

  Public Property sgad_KortingspercOorspronkelijk() As Decimal
    Get
      Return Me.GetDecimalValue("sgad_KortingspercOorspronkelijk")
    End Get
    Set(ByVal value As Decimal)
      If (Me.GetDecimalValue("sgad_KortingspercOorspronkelijk") <> value) Or OverwriteMode Then
        Me.SetDecimalValue("sgad_KortingspercOorspronkelijk", value)
        Me.NotifyPropertyChanged("sgad_KortingspercOorspronkelijk")
      End If
    End Set
  End Property

  ''' <summary>
  ''' No range check applies, so a percentage outside 0 to 100, including a negative one, is stored
  ''' as given.
  ''' </summary>
  Public Property sgad_Kortingsperc() As Decimal
    Get
      Return Me.GetDecimalValue("sgad_Kortingsperc")
    End Get
    Set(ByVal value As Decimal)
      If (Me.GetDecimalValue("sgad_Kortingsperc") <> value) Or OverwriteMode Then
        Me.SetDecimalValue("sgad_Kortingsperc", value)
        Me.NotifyPropertyChanged("sgad_Kortingsperc")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Stored as an Integer beside the percentage columns; the class does not relate this code to
  ''' either percentage.
  ''' </summary>
  Public Property sgad_KortingsCode() As Integer
    Get
      Return Me.GetIntegerValue("sgad_KortingsCode")
    End Get
    Set(ByVal value As Integer)
      If (Me.GetIntegerValue("sgad_KortingsCode") <> value) Or OverwriteMode Then
        Me.SetIntegerValue("sgad_KortingsCode", value)
        Me.NotifyPropertyChanged("sgad_KortingsCode")
      End If
    End Set
  End Property

  Public Property sgad_NettoprijsOorspronkelijk() As Decimal
    Get
      Return Me.GetDecimalValue("sgad_NettoprijsOorspronkelijk")
    End Get
    Set(ByVal value As Decimal)
      If (Me.GetDecimalValue("sgad_NettoprijsOorspronkelijk") <> value) Or OverwriteMode Then
        Me.SetDecimalValue("sgad_NettoprijsOorspronkelijk", value)
        Me.NotifyPropertyChanged("sgad_NettoprijsOorspronkelijk")
      End If
    End Set
  End Property

  Public Property sgad_Nettoprijs() As Decimal
    Get
      Return Me.GetDecimalValue("sgad_Nettoprijs")
    End Get
    Set(ByVal value As Decimal)
      If (Me.GetDecimalValue("sgad_Nettoprijs") <> value) Or OverwriteMode Then
        Me.SetDecimalValue("sgad_Nettoprijs", value)
        Me.NotifyPropertyChanged("sgad_Nettoprijs")
      End If
    End Set
  End Property

  Public Property sgad_AantalOorspronkelijk() As Decimal
    Get
      Return Me.GetDecimalValue("sgad_AantalOorspronkelijk")
    End Get
    Set(ByVal value As Decimal)
      If (Me.GetDecimalValue("sgad_AantalOorspronkelijk") <> value) Or OverwriteMode Then
        Me.SetDecimalValue("sgad_AantalOorspronkelijk", value)
        Me.NotifyPropertyChanged("sgad_AantalOorspronkelijk")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Quantities are Decimal, so fractional amounts such as 2.5 are kept exactly. sgad_Aantal,
  ''' sgad_AantalTeLeveren, sgad_AantalBO and sgad_AantalBesteld are independent, and no setter
  ''' checks that they add up.
  ''' </summary>
  Public Property sgad_Aantal() As Decimal
    Get
      Return Me.GetDecimalValue("sgad_Aantal")
    End Get
    Set(ByVal value As Decimal)
      If (Me.GetDecimalValue("sgad_Aantal") <> value) Or OverwriteMode Then
        Me.SetDecimalValue("sgad_Aantal", value)
        Me.NotifyPropertyChanged("sgad_Aantal")
      End If
    End Set
  End Property

  Public Property sgad_AantalTeLeveren() As Decimal
    Get
      Return Me.GetDecimalValue("sgad_AantalTeLeveren")
    End Get
    Set(ByVal value As Decimal)
      If (Me.GetDecimalValue("sgad_AantalTeLeveren") <> value) Or OverwriteMode Then
        Me.SetDecimalValue("sgad_AantalTeLeveren", value)
        Me.NotifyPropertyChanged("sgad_AantalTeLeveren")
      End If
    End Set
  End Property

  Public Property sgad_AantalBO() As Decimal
    Get
      Return Me.GetDecimalValue("sgad_AantalBO")
    End Get
    Set(ByVal value As Decimal)
      If (Me.GetDecimalValue("sgad_AantalBO") <> value) Or OverwriteMode Then
        Me.SetDecimalValue("sgad_AantalBO", value)
        Me.NotifyPropertyChanged("sgad_AantalBO")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Short columns go through GetShortValue and SetShortValue, which limits values to -32768
  ''' through 32767. An Integer outside that range cannot be narrowed into this setter without
  ''' overflow.
  ''' </summary>
  Public Property sgad_PrijsEenheid() As Short
    Get
      Return Me.GetShortValue("sgad_PrijsEenheid")
    End Get
    Set(ByVal value As Short)
      If (Me.GetShortValue("sgad_PrijsEenheid") <> value) Or OverwriteMode Then
        Me.SetShortValue("sgad_PrijsEenheid", value)
        Me.NotifyPropertyChanged("sgad_PrijsEenheid")
      End If
    End Set
  End Property

  ''' <summary>
  ''' sgad_VerpakkingsEenheid is a String while sgad_Verkoopeenheid below is a Decimal. The two unit
  ''' columns therefore use different equality rules: ordinal text equality here, numeric equality
  ''' there.
  ''' </summary>
  Public Property sgad_VerpakkingsEenheid() As String
    Get
      Return Me.GetStringValue("sgad_VerpakkingsEenheid")
    End Get
    Set(ByVal value As String)
      If Not String.Equals(Me.GetStringValue("sgad_VerpakkingsEenheid"), value) Or OverwriteMode Then
        Me.SetStringValue("sgad_VerpakkingsEenheid", value)
        Me.NotifyPropertyChanged("sgad_VerpakkingsEenheid")
      End If
    End Set
  End Property

  Public Property sgad_Verkoopeenheid() As Decimal
    Get
      Return Me.GetDecimalValue("sgad_Verkoopeenheid")
    End Get
    Set(ByVal value As Decimal)
      If (Me.GetDecimalValue("sgad_Verkoopeenheid") <> value) Or OverwriteMode Then
        Me.SetDecimalValue("sgad_Verkoopeenheid", value)
        Me.NotifyPropertyChanged("sgad_Verkoopeenheid")
      End If
    End Set
  End Property

  ''' <summary>
  ''' An Integer code with no lookup or validation here; any value, including zero or a negative
  ''' one, is written when it differs from the stored value.
  ''' </summary>
  Public Property sgad_Btwcode() As Integer
    Get
      Return Me.GetIntegerValue("sgad_Btwcode")
    End Get
    Set(ByVal value As Integer)
      If (Me.GetIntegerValue("sgad_Btwcode") <> value) Or OverwriteMode Then
        Me.SetIntegerValue("sgad_Btwcode", value)
        Me.NotifyPropertyChanged("sgad_Btwcode")
      End If
    End Set
  End Property

  ''' <summary>
  ''' A String, so an empty value and Nothing are distinct, and switching between them notifies.
  ''' </summary>
  Public Property sgad_Regelsoort() As String
    Get
      Return Me.GetStringValue("sgad_Regelsoort")
    End Get
    Set(ByVal value As String)
      If Not String.Equals(Me.GetStringValue("sgad_Regelsoort"), value) Or OverwriteMode Then
        Me.SetStringValue("sgad_Regelsoort", value)
        Me.NotifyPropertyChanged("sgad_Regelsoort")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Stored as assigned, not computed from sgad_Aantal and sgad_Nettoprijs. A line with Aantal 3
  ''' and Nettoprijs 10 keeps whatever total was last set.
  ''' </summary>
  Public Property sgad_RegelTotaal() As Decimal
    Get
      Return Me.GetDecimalValue("sgad_RegelTotaal")
    End Get
    Set(ByVal value As Decimal)
      If (Me.GetDecimalValue("sgad_RegelTotaal") <> value) Or OverwriteMode Then
        Me.SetDecimalValue("sgad_RegelTotaal", value)
        Me.NotifyPropertyChanged("sgad_RegelTotaal")
      End If
    End Set
  End Property

  Public Property sgad_ArtikelGroep() As Integer
    Get
      Return Me.GetIntegerValue("sgad_ArtikelGroep")
    End Get
    Set(ByVal value As Integer)
      If (Me.GetIntegerValue("sgad_ArtikelGroep") <> value) Or OverwriteMode Then
        Me.SetIntegerValue("sgad_ArtikelGroep", value)
        Me.NotifyPropertyChanged("sgad_ArtikelGroep")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Compared with the same ordinal, case-sensitive rule as the other String columns, so a
  ''' difference in case or in trailing spaces counts as a change.
  ''' </summary>
  Public Property sgad_Kourantheidskode() As String
    Get
      Return Me.GetStringValue("sgad_Kourantheidskode")
    End Get
    Set(ByVal value As String)
      If Not String.Equals(Me.GetStringValue("sgad_Kourantheidskode"), value) Or OverwriteMode Then
        Me.SetStringValue("sgad_Kourantheidskode", value)
        Me.NotifyPropertyChanged("sgad_Kourantheidskode")
      End If
    End Set
  End Property

  Public Property sgad_Kode_Voorraad() As Short
    Get
      Return Me.GetShortValue("sgad_Kode_Voorraad")
    End Get
    Set(ByVal value As Short)
      If (Me.GetShortValue("sgad_Kode_Voorraad") <> value) Or OverwriteMode Then
        Me.SetShortValue("sgad_Kode_Voorraad", value)
        Me.NotifyPropertyChanged("sgad_Kode_Voorraad")
      End If
    End Set
  End Property

  ''' <summary>
  ''' A Short, not a Boolean, so any value in the Short range is stored and compared numerically.
  ''' </summary>
  Public Property sgad_PartsnetOpgehaald() As Short
    Get
      Return Me.GetShortValue("sgad_PartsnetOpgehaald")
    End Get
    Set(ByVal value As Short)
      If (Me.GetShortValue("sgad_PartsnetOpgehaald") <> value) Or OverwriteMode Then
        Me.SetShortValue("sgad_PartsnetOpgehaald", value)
        Me.NotifyPropertyChanged("sgad_PartsnetOpgehaald")
      End If
    End Set
  End Property

  ''' <summary>
  ''' An Integer rather than a Boolean: assigning 2 over 1 is a change and notifies, and no value is
  ''' rejected.
  ''' </summary>
  Public Property sgad_PrijsAangepastDoorGebruiker() As Integer
    Get
      Return Me.GetIntegerValue("sgad_PrijsAangepastDoorGebruiker")
    End Get
    Set(ByVal value As Integer)
      If (Me.GetIntegerValue("sgad_PrijsAangepastDoorGebruiker") <> value) Or OverwriteMode Then
        Me.SetIntegerValue("sgad_PrijsAangepastDoorGebruiker", value)
        Me.NotifyPropertyChanged("sgad_PrijsAangepastDoorGebruiker")
      End If
    End Set
  End Property

  ''' <summary>
  ''' No set of allowed statuses is enforced; the column takes any Integer.
  ''' </summary>
  Public Property sgad_RegelStatus() As Integer
    Get
      Return Me.GetIntegerValue("sgad_RegelStatus")
    End Get
    Set(ByVal value As Integer)
      If (Me.GetIntegerValue("sgad_RegelStatus") <> value) Or OverwriteMode Then
        Me.SetIntegerValue("sgad_RegelStatus", value)
        Me.NotifyPropertyChanged("sgad_RegelStatus")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Like the other quantities, this Decimal is written only on a numeric change; 4 and 4.00 count
  ''' as equal here.
  ''' </summary>
  Public Property sgad_AantalBesteld() As Decimal
    Get
      Return Me.GetDecimalValue("sgad_AantalBesteld")
    End Get
    Set(ByVal value As Decimal)
      If (Me.GetDecimalValue("sgad_AantalBesteld") <> value) Or OverwriteMode Then
        Me.SetDecimalValue("sgad_AantalBesteld", value)
        Me.NotifyPropertyChanged("sgad_AantalBesteld")
      End If
    End Set
  End Property


#End Region

  ''' <summary>
  ''' Creates a new DboSamengesteldArtikelDetailRow instance.
  ''' </summary>
  Public Sub New()
    MyBase.New()
  End Sub

  ''' <summary>
  ''' Creates a new DboSamengesteldArtikelDetailRow instance.
  ''' </summary>
  Public Sub New(ByVal dr As System.Data.DataRow)
    ' Both constructors hand over to the base mapper, one with no row and one with the DataRow
    ' whose columns the properties then address by name.
    MyBase.New(dr)
  End Sub


End Class
