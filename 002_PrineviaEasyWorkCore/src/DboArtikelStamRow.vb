Imports Prinevia.QuickORM

''' <summary>
''' Class maps a datarow with columns of db-table ArtikelStam.
''' </summary>
''' <remarks> </remarks>
<Serializable()> _
Public Class DboArtikelStamRow
    Inherits ExtDataRowMapper(Of DboArtikelStamRow)

    ''' <summary>
    ''' Shadows on a Shared member hides the base version only when called through this class name.
    ''' A call through the base type resolves at compile time and reaches the base member instead.
    ''' </summary>
    Public Shared Shadows Function EmptyType() As System.Type
        ' GetType(DboArtikelStamRow) is fixed at compile time, so the result is always this exact
        ' class. It never follows the runtime type of an instance or of a class derived from this
        ' one.
        Return GetType(DboArtikelStamRow)
    End Function

    ''' <summary>
    ''' Returns Nothing when no article has this internal number. Callers must check for Nothing
    ''' before reading properties.
    ''' </summary>
    Public Shared Function GetArtikel(ByVal connectionString As String, ByVal code As Integer) As DboArtikelStamRow
        ' Starting at Nothing means the method returns Nothing unless the row lookup below finds a
        ' row. An unknown number gives no exception, just Nothing.
        Dim result As DboArtikelStamRow = Nothing
        ' The code is bound as a parameter rather than joined into the SQL text.
        Dim cmd As New ExtSqlCommand("SELECT * FROM ArtikelStam WHERE art_InternArtikelnr = @value", False, connectionString)
        ' The name given here is the @value placeholder from the SQL text without its @ prefix, so
        ' the two must be renamed together.
        cmd.AddSqlParameter("value", code)
        ' Only the first matching row is used. If several rows share this number, the others are
        ' ignored.
        Dim dataRow = cmd.GetFirstDataRow()
        ' The wrapper is built only for a found row. When GetFirstDataRow gives Nothing, the
        ' initial Nothing from above is returned unchanged.
        If dataRow IsNot Nothing Then result = New DboArtikelStamRow(dataRow)
        Return result
    End Function

    ''' <summary>
    ''' Never returns Nothing. With no matching rows, or no table at all, the list is empty. The
    ''' list keeps the query's order by art_Artikelnr.
    ''' </summary>
    Public Shared Function GetArtikelenVoorGroep(ByVal connectionString As String, artikelGroep As Integer) As List(Of DboArtikelStamRow)
        ' The list is created before the query runs, so the method has something to return when
        ' the table comes back Nothing or has zero rows.
        Dim artikelen As New List(Of DboArtikelStamRow)
        ' Both methods share one SQL text and one parameter binding through the DataTable variant.
        ' A change to its filter or sort therefore changes this list too.
        Dim dt = GetArtikelenVoorGroepAsDatatable(connectionString, artikelGroep)

        ' GetDataTable may give Nothing. This guard turns that case into an empty list rather than
        ' an exception.
        If dt IsNot Nothing Then
            For Each dataRow As DataRow In dt.Rows()
                ' Each call wraps every row in a new object. Two calls for the same group give
                ' distinct wrappers, so comparing them with Is gives False even for the same
                ' article.
                artikelen.Add(New DboArtikelStamRow(dataRow))
            Next

        End If
        Return artikelen
    End Function


    ''' <summary>
    ''' Returns whatever GetDataTable gives, which can be Nothing. Callers of this method need the
    ''' same guard as GetArtikelenVoorGroep.
    ''' </summary>
    Public Shared Function GetArtikelenVoorGroepAsDatatable(ByVal connectionString As String, artikelGroep As Integer) As DataTable
        ' Rows come back sorted by art_Artikelnr, which is read as a String. If the column is
        ' text, the database collation decides the order, so "10" sorts before "9".
        Dim cmd As New ExtSqlCommand("SELECT * FROM ArtikelStam WHERE art_Artikelgroep = @value ORDER BY art_Artikelnr", False, connectionString)
        ' The group number is an Integer, the same type as art_Artikelgroep, so a value read from
        ' that property can be passed here without conversion.
        cmd.AddSqlParameter("value", artikelGroep)
        ' Each row of this table can be wrapped with New DboArtikelStamRow(row) to get typed
        ' access.
        Return cmd.GetDataTable()
    End Function

    ''' <summary>
    ''' GetArtikel filters on this column.
    ''' </summary>
    Public Property art_InternArtikelnr() As Integer
        Get
            ' There is no field in this class; each read goes to the base helper. A value written
            ' through the setter is therefore seen by the next read at once, with no cache to
            ' refresh.
            Return GetIntegerValue("art_InternArtikelnr")
        End Get
        Set(value As Integer)
            ' The stored value is compared first, so setting the same value neither touches the
            ' row nor raises PropertyChanged. Every setter below follows this pattern.
            If GetIntegerValue("art_InternArtikelnr") <> value Then
                ' The write comes before the notice. A handler that reads art_InternArtikelnr in
                ' response already sees the new value. Swapping the two lines would show handlers
                ' the old value.
                SetIntegerValue("art_InternArtikelnr", value)
                ' The name passed here must match the property name exactly, because listeners
                ' filter change notices on it. Renaming a property means updating both the column
                ' string and this string.
                NotifyPropertyChanged("art_InternArtikelnr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The ORDER BY on this column applies only when the group query runs. Changing art_Artikelnr
    ''' in memory does not reorder a list already built by GetArtikelenVoorGroep.
    ''' </summary>
    Public Property art_Artikelnr() As String
        Get
            Return GetStringValue("art_Artikelnr")
        End Get
        Set(value As String)
            ' VB string comparison treats Nothing and "" as equal. Changing one to the other
            ' therefore writes nothing and raises no change notice. The same applies to every
            ' String property here.
            If GetStringValue("art_Artikelnr") <> value Then
                ' The comparison follows the file's Option Compare setting. Under Option Compare
                ' Text, a change only in letter case, such as "ab" to "AB", would count as equal
                ' and be skipped.
                SetStringValue("art_Artikelnr", value)
                NotifyPropertyChanged("art_Artikelnr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Each property names its column four times: in the getter, the comparison, the write and the
    ''' notice. A typo in only the comparison would test one column and write another, so writes
    ''' could be skipped or repeated without warning.
    ''' </summary>
    Public Property art_Verkort_Artikelnr() As String
        Get
            Return GetStringValue("art_Verkort_Artikelnr")
        End Get
        Set(value As String)
            If GetStringValue("art_Verkort_Artikelnr") <> value Then
                SetStringValue("art_Verkort_Artikelnr", value)
                NotifyPropertyChanged("art_Verkort_Artikelnr")
            End If
        End Set
    End Property

    Public Property art_Omschrijving() As String
        Get
            Return GetStringValue("art_Omschrijving")
        End Get
        Set(value As String)
            ' The setter passes the value on as it is, with no trimming and no length check. Any
            ' column size limit is enforced only by the base helper or the database, not here.
            If GetStringValue("art_Omschrijving") <> value Then
                SetStringValue("art_Omschrijving", value)
                NotifyPropertyChanged("art_Omschrijving")
            End If
        End Set
    End Property

    Public Property art_AanvOmschrijving1() As String
        Get
            Return GetStringValue("art_AanvOmschrijving1")
        End Get
        Set(value As String)
            If GetStringValue("art_AanvOmschrijving1") <> value Then
                SetStringValue("art_AanvOmschrijving1", value)
                NotifyPropertyChanged("art_AanvOmschrijving1")
            End If
        End Set
    End Property

    Public Property art_AanvOmschrijving2() As String
        Get
            Return GetStringValue("art_AanvOmschrijving2")
        End Get
        Set(value As String)
            If GetStringValue("art_AanvOmschrijving2") <> value Then
                SetStringValue("art_AanvOmschrijving2", value)
                NotifyPropertyChanged("art_AanvOmschrijving2")
            End If
        End Set
    End Property

    ''' <summary>
    ''' art_Zoekindex1 to art_Zoekindex5 are separate columns with separate setters. Assigning all
    ''' five raises one notice per column whose value actually changed, in the order they are
    ''' assigned.
    ''' </summary>
    Public Property art_Zoekindex1() As String
        Get
            Return GetStringValue("art_Zoekindex1")
        End Get
        Set(value As String)
            If GetStringValue("art_Zoekindex1") <> value Then
                SetStringValue("art_Zoekindex1", value)
                NotifyPropertyChanged("art_Zoekindex1")
            End If
        End Set
    End Property

    Public Property art_Zoekindex2() As String
        Get
            Return GetStringValue("art_Zoekindex2")
        End Get
        Set(value As String)
            If GetStringValue("art_Zoekindex2") <> value Then
                SetStringValue("art_Zoekindex2", value)
                NotifyPropertyChanged("art_Zoekindex2")
            End If
        End Set
    End Property

    Public Property art_Zoekindex3() As String
        Get
            Return GetStringValue("art_Zoekindex3")
        End Get
        Set(value As String)
            If GetStringValue("art_Zoekindex3") <> value Then
                SetStringValue("art_Zoekindex3", value)
                NotifyPropertyChanged("art_Zoekindex3")
            End If
        End Set
    End Property

    Public Property art_Zoekindex4() As String
        Get
            Return GetStringValue("art_Zoekindex4")
        End Get
        Set(value As String)
            If GetStringValue("art_Zoekindex4") <> value Then
                SetStringValue("art_Zoekindex4", value)
                NotifyPropertyChanged("art_Zoekindex4")
            End If
        End Set
    End Property

    Public Property art_Zoekindex5() As String
        Get
            Return GetStringValue("art_Zoekindex5")
        End Get
        Set(value As String)
            If GetStringValue("art_Zoekindex5") <> value Then
                SetStringValue("art_Zoekindex5", value)
                NotifyPropertyChanged("art_Zoekindex5")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Held as String, so comparisons in code are text comparisons, not numeric ones. Under the
    ''' default binary comparison, "10" &lt; "9" is True because '1' sorts before '9'.
    ''' </summary>
    Public Property art_Sorteercode() As String
        Get
            Return GetStringValue("art_Sorteercode")
        End Get
        Set(value As String)
            If GetStringValue("art_Sorteercode") <> value Then
                SetStringValue("art_Sorteercode", value)
                NotifyPropertyChanged("art_Sorteercode")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Because the property is a String, a value such as "0012" keeps its leading zeros through the
    ''' getter and setter. An Integer property would turn it into 12.
    ''' </summary>
    Public Property art_Barcode() As String
        Get
            Return GetStringValue("art_Barcode")
        End Get
        Set(value As String)
            If GetStringValue("art_Barcode") <> value Then
                SetStringValue("art_Barcode", value)
                NotifyPropertyChanged("art_Barcode")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This is an Integer, like art_InternArtikelnr, so it can be passed straight to GetArtikel as
    ''' the code. GetArtikel returns Nothing when no row carries that number, so the result must be
    ''' checked.
    ''' </summary>
    Public Property art_AltInternartikelnr1() As Integer
        Get
            Return GetIntegerValue("art_AltInternartikelnr1")
        End Get
        Set(value As Integer)
            If GetIntegerValue("art_AltInternartikelnr1") <> value Then
                SetIntegerValue("art_AltInternartikelnr1", value)
                NotifyPropertyChanged("art_AltInternartikelnr1")
            End If
        End Set
    End Property

    Public Property art_AltInternartikelnr2() As Integer
        Get
            Return GetIntegerValue("art_AltInternartikelnr2")
        End Get
        Set(value As Integer)
            If GetIntegerValue("art_AltInternartikelnr2") <> value Then
                SetIntegerValue("art_AltInternartikelnr2", value)
                NotifyPropertyChanged("art_AltInternartikelnr2")
            End If
        End Set
    End Property

    ''' <summary>
    ''' GetArtikelenVoorGroep filters on this column.
    ''' </summary>
    Public Property art_Artikelgroep() As Integer
        Get
            ' Changing the group here does not move this row between lists already returned by
            ' GetArtikelenVoorGroep. Only a new query reflects the new group, and only once the
            ' change has reached the database.
            Return GetIntegerValue("art_Artikelgroep")
        End Get
        Set(value As Integer)
            If GetIntegerValue("art_Artikelgroep") <> value Then
                SetIntegerValue("art_Artikelgroep", value)
                NotifyPropertyChanged("art_Artikelgroep")
            End If
        End Set
    End Property

    Public Property art_Herkomst_Artikel() As String
        Get
            Return GetStringValue("art_Herkomst_Artikel")
        End Get
        Set(value As String)
            If GetStringValue("art_Herkomst_Artikel") <> value Then
                SetStringValue("art_Herkomst_Artikel", value)
                NotifyPropertyChanged("art_Herkomst_Artikel")
            End If
        End Set
    End Property

    Public Property art_Kourantheidskode() As String
        Get
            Return GetStringValue("art_Kourantheidskode")
        End Get
        Set(value As String)
            If GetStringValue("art_Kourantheidskode") <> value Then
                SetStringValue("art_Kourantheidskode", value)
                NotifyPropertyChanged("art_Kourantheidskode")
            End If
        End Set
    End Property

    ''' <summary>
    ''' art_Kourantheidskode and this property are written independently. Setting
    ''' art_Kourantheidskode does not copy its old value here, because no setter in this class
    ''' touches any column but its own.
    ''' </summary>
    Public Property art_Kourantheidskode_Voorlaatste() As String
        Get
            Return GetStringValue("art_Kourantheidskode_Voorlaatste")
        End Get
        Set(value As String)
            If GetStringValue("art_Kourantheidskode_Voorlaatste") <> value Then
                SetStringValue("art_Kourantheidskode_Voorlaatste", value)
                NotifyPropertyChanged("art_Kourantheidskode_Voorlaatste")
            End If
        End Set
    End Property

    ''' <summary>
    ''' art_Produktsoort is Integer while art_Soort is Int16. Copying this value into art_Soort
    ''' narrows it, so a value such as 40000 would overflow during conversion, before that setter
    ''' runs.
    ''' </summary>
    Public Property art_Produktsoort() As Integer
        Get
            Return GetIntegerValue("art_Produktsoort")
        End Get
        Set(value As Integer)
            If GetIntegerValue("art_Produktsoort") <> value Then
                SetIntegerValue("art_Produktsoort", value)
                NotifyPropertyChanged("art_Produktsoort")
            End If
        End Set
    End Property

    Public Property art_Kenmerk1() As String
        Get
            Return GetStringValue("art_Kenmerk1")
        End Get
        Set(value As String)
            If GetStringValue("art_Kenmerk1") <> value Then
                SetStringValue("art_Kenmerk1", value)
                NotifyPropertyChanged("art_Kenmerk1")
            End If
        End Set
    End Property

    Public Property art_Kenmerk2() As String
        Get
            Return GetStringValue("art_Kenmerk2")
        End Get
        Set(value As String)
            If GetStringValue("art_Kenmerk2") <> value Then
                SetStringValue("art_Kenmerk2", value)
                NotifyPropertyChanged("art_Kenmerk2")
            End If
        End Set
    End Property

    Public Property art_Kenmerk3() As String
        Get
            Return GetStringValue("art_Kenmerk3")
        End Get
        Set(value As String)
            If GetStringValue("art_Kenmerk3") <> value Then
                SetStringValue("art_Kenmerk3", value)
                NotifyPropertyChanged("art_Kenmerk3")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Int16 holds -32768 to 32767. If Option Strict is off and an Integer such as 40000 is
    ''' assigned, the narrowing conversion throws OverflowException before the setter runs.
    ''' </summary>
    Public Property art_Kode_voorraad() As Int16
        Get
            ' GetShortValue already returns Int16, so the getter does no conversion. The setter's
            ' comparison below is also Int16 against Int16.
            Return GetShortValue("art_Kode_voorraad")
        End Get
        Set(value As Int16)
            If GetShortValue("art_Kode_voorraad") <> value Then
                SetShortValue("art_Kode_voorraad", value)
                NotifyPropertyChanged("art_Kode_voorraad")
            End If
        End Set
    End Property

    Public Property art_HoofdLevnr() As Integer
        Get
            Return GetIntegerValue("art_HoofdLevnr")
        End Get
        Set(value As Integer)
            If GetIntegerValue("art_HoofdLevnr") <> value Then
                SetIntegerValue("art_HoofdLevnr", value)
                ' No check here confirms that the supplier number exists. Any Integer, including
                ' zero or a negative value, is written whenever it differs from the stored one.
                NotifyPropertyChanged("art_HoofdLevnr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Held as Int16, but btw_Btwcode and both GetBTWCode overloads use Integer. Passing this value
    ''' there widens without loss. Copying btw_Btwcode back here narrows and can overflow above
    ''' 32767.
    ''' </summary>
    Public Property art_BTWCode() As Int16
        Get
            Return GetShortValue("art_BTWCode")
        End Get
        Set(value As Int16)
            If GetShortValue("art_BTWCode") <> value Then
                SetShortValue("art_BTWCode", value)
                NotifyPropertyChanged("art_BTWCode")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Decimal equality ignores scale, so 1.5 and 1.50 compare equal. A change in scale alone is
    ''' never written or announced. The same applies to every Decimal property here.
    ''' </summary>
    Public Property art_Gewicht() As Decimal
        Get
            Return GetDecimalValue("art_Gewicht")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("art_Gewicht") <> value Then
                SetDecimalValue("art_Gewicht", value)
                NotifyPropertyChanged("art_Gewicht")
            End If
        End Set
    End Property

    ''' <summary>
    ''' art_Lengte, art_Breedte and art_Hoogte are independent Decimal columns. Nothing here derives
    ''' or stores a combined value from them, so code that needs one must compute it itself.
    ''' </summary>
    Public Property art_Lengte() As Decimal
        Get
            Return GetDecimalValue("art_Lengte")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("art_Lengte") <> value Then
                SetDecimalValue("art_Lengte", value)
                NotifyPropertyChanged("art_Lengte")
            End If
        End Set
    End Property

    Public Property art_Breedte() As Decimal
        Get
            Return GetDecimalValue("art_Breedte")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("art_Breedte") <> value Then
                SetDecimalValue("art_Breedte", value)
                NotifyPropertyChanged("art_Breedte")
            End If
        End Set
    End Property

    Public Property art_Hoogte() As Decimal
        Get
            Return GetDecimalValue("art_Hoogte")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("art_Hoogte") <> value Then
                SetDecimalValue("art_Hoogte", value)
                NotifyPropertyChanged("art_Hoogte")
            End If
        End Set
    End Property

    Public Property art_Verpakkingseenheid() As String
        Get
            Return GetStringValue("art_Verpakkingseenheid")
        End Get
        Set(value As String)
            If GetStringValue("art_Verpakkingseenheid") <> value Then
                SetStringValue("art_Verpakkingseenheid", value)
                NotifyPropertyChanged("art_Verpakkingseenheid")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Arithmetic between this Decimal and an Int16 property such as art_Prijseenheid gives a
    ''' Decimal in VB. For example, 3 (Int16) times 2.5D gives 7.5D with no rounding, unless the
    ''' result is assigned to an Int16 property.
    ''' </summary>
    Public Property art_Verkoopeenheid() As Decimal
        Get
            Return GetDecimalValue("art_Verkoopeenheid")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("art_Verkoopeenheid") <> value Then
                SetDecimalValue("art_Verkoopeenheid", value)
                NotifyPropertyChanged("art_Verkoopeenheid")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Assigning a Decimal result here needs CShort, which rounds half to even. So 7.5 becomes 8
    ''' and 6.5 becomes 6, and that rounded value is what the comparison below sees.
    ''' </summary>
    Public Property art_Prijseenheid() As Int16
        Get
            Return GetShortValue("art_Prijseenheid")
        End Get
        Set(value As Int16)
            If GetShortValue("art_Prijseenheid") <> value Then
                SetShortValue("art_Prijseenheid", value)
                NotifyPropertyChanged("art_Prijseenheid")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Setting a new price does not change art_PrijsUpdateDatum or TmsUpdate. Code that keeps those
    ''' in step with the price must assign them itself.
    ''' </summary>
    Public Property art_Verkoopprijs() As Decimal
        Get
            Return GetDecimalValue("art_Verkoopprijs")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("art_Verkoopprijs") <> value Then
                SetDecimalValue("art_Verkoopprijs", value)
                NotifyPropertyChanged("art_Verkoopprijs")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This reference number and the amount in art_StatieGeld are set separately. Nothing in this
    ''' class keeps the two consistent, and the number can be resolved through GetArtikel like any
    ''' internal article number.
    ''' </summary>
    Public Property art_StatiegeldInternArtikelnr() As Integer
        Get
            Return GetIntegerValue("art_StatiegeldInternArtikelnr")
        End Get
        Set(value As Integer)
            If GetIntegerValue("art_StatiegeldInternArtikelnr") <> value Then
                SetIntegerValue("art_StatiegeldInternArtikelnr", value)
                NotifyPropertyChanged("art_StatiegeldInternArtikelnr")
            End If
        End Set
    End Property

    Public Property art_StatieGeld() As Decimal
        Get
            Return GetDecimalValue("art_StatieGeld")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("art_StatieGeld") <> value Then
                SetDecimalValue("art_StatieGeld", value)
                NotifyPropertyChanged("art_StatieGeld")
            End If
        End Set
    End Property

    Public Property art_VerwbijdrInternArtikelnr() As Integer
        Get
            Return GetIntegerValue("art_VerwbijdrInternArtikelnr")
        End Get
        Set(value As Integer)
            If GetIntegerValue("art_VerwbijdrInternArtikelnr") <> value Then
                SetIntegerValue("art_VerwbijdrInternArtikelnr", value)
                NotifyPropertyChanged("art_VerwbijdrInternArtikelnr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' As with art_StatieGeld, the amount and its reference number in art_VerwbijdrInternArtikelnr
    ''' are independent columns. Changing one raises no notice for the other.
    ''' </summary>
    Public Property art_Verwbijdr() As Decimal
        Get
            Return GetDecimalValue("art_Verwbijdr")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("art_Verwbijdr") <> value Then
                SetDecimalValue("art_Verwbijdr", value)
                NotifyPropertyChanged("art_Verwbijdr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Boolean setters notify only on a real flip. Assigning True twice to a flag that starts False
    ''' writes once and raises one notice; the second assignment does nothing.
    ''' </summary>
    Public Property art_BeperktHoudbaar() As Boolean
        Get
            Return GetBooleanValue("art_BeperktHoudbaar")
        End Get
        Set(value As Boolean)
            If GetBooleanValue("art_BeperktHoudbaar") <> value Then
                SetBooleanValue("art_BeperktHoudbaar", value)
                NotifyPropertyChanged("art_BeperktHoudbaar")
            End If
        End Set
    End Property

    Public Property art_GeenAutUpdVerkoopprijs() As Boolean
        Get
            Return GetBooleanValue("art_GeenAutUpdVerkoopprijs")
        End Get
        Set(value As Boolean)
            If GetBooleanValue("art_GeenAutUpdVerkoopprijs") <> value Then
                SetBooleanValue("art_GeenAutUpdVerkoopprijs", value)
                NotifyPropertyChanged("art_GeenAutUpdVerkoopprijs")
            End If
        End Set
    End Property

    Public Property art_Verkoopblokkade() As Boolean
        Get
            Return GetBooleanValue("art_Verkoopblokkade")
        End Get
        Set(value As Boolean)
            If GetBooleanValue("art_Verkoopblokkade") <> value Then
                SetBooleanValue("art_Verkoopblokkade", value)
                NotifyPropertyChanged("art_Verkoopblokkade")
            End If
        End Set
    End Property

    Public Property art_NietOpPrijslijstGarage() As Boolean
        Get
            Return GetBooleanValue("art_NietOpPrijslijstGarage")
        End Get
        Set(value As Boolean)
            If GetBooleanValue("art_NietOpPrijslijstGarage") <> value Then
                SetBooleanValue("art_NietOpPrijslijstGarage", value)
                NotifyPropertyChanged("art_NietOpPrijslijstGarage")
            End If
        End Set
    End Property

    ''' <summary>
    ''' art_Verkoopblokkade, art_BestelBlokkade and art_RetourBlokkade are separate flags. Setting
    ''' one leaves the others unchanged, and the lookups in this class do not filter on any of them.
    ''' </summary>
    Public Property art_BestelBlokkade() As Boolean
        Get
            Return GetBooleanValue("art_BestelBlokkade")
        End Get
        Set(value As Boolean)
            If GetBooleanValue("art_BestelBlokkade") <> value Then
                SetBooleanValue("art_BestelBlokkade", value)
                NotifyPropertyChanged("art_BestelBlokkade")
            End If
        End Set
    End Property

    Public Property art_RetourBlokkade() As Boolean
        Get
            Return GetBooleanValue("art_RetourBlokkade")
        End Get
        Set(value As Boolean)
            If GetBooleanValue("art_RetourBlokkade") <> value Then
                SetBooleanValue("art_RetourBlokkade", value)
                NotifyPropertyChanged("art_RetourBlokkade")
            End If
        End Set
    End Property

    Public Property art_CentraleInkoop() As Boolean
        Get
            Return GetBooleanValue("art_CentraleInkoop")
        End Get
        Set(value As Boolean)
            If GetBooleanValue("art_CentraleInkoop") <> value Then
                SetBooleanValue("art_CentraleInkoop", value)
                NotifyPropertyChanged("art_CentraleInkoop")
            End If
        End Set
    End Property

    Public Property art_ConsignatieVoorraad() As Boolean
        Get
            Return GetBooleanValue("art_ConsignatieVoorraad")
        End Get
        Set(value As Boolean)
            If GetBooleanValue("art_ConsignatieVoorraad") <> value Then
                SetBooleanValue("art_ConsignatieVoorraad", value)
                NotifyPropertyChanged("art_ConsignatieVoorraad")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Following this number through GetArtikel gives another row that has its own value in this
    ''' column. Code that walks such links repeatedly must bound the walk itself, since nothing here
    ''' stops two rows from pointing at each other.
    ''' </summary>
    Public Property art_VervangenDoorInternArtikelnr() As Integer
        Get
            Return GetIntegerValue("art_VervangenDoorInternArtikelnr")
        End Get
        Set(value As Integer)
            If GetIntegerValue("art_VervangenDoorInternArtikelnr") <> value Then
                SetIntegerValue("art_VervangenDoorInternArtikelnr", value)
                NotifyPropertyChanged("art_VervangenDoorInternArtikelnr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Neither GetArtikel nor GetArtikelenVoorGroep filters on this flag, so their results include
    ''' rows where it is False.
    ''' </summary>
    Public Property art_Actief() As Boolean
        Get
            Return GetBooleanValue("art_Actief")
        End Get
        Set(value As Boolean)
            If GetBooleanValue("art_Actief") <> value Then
                SetBooleanValue("art_Actief", value)
                NotifyPropertyChanged("art_Actief")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This is Int16, unlike the Integer art_Produktsoort. Values from wider sources must fit in
    ''' -32768 to 32767 before they reach this setter.
    ''' </summary>
    Public Property art_Soort() As Int16
        Get
            Return GetShortValue("art_Soort")
        End Get
        Set(value As Int16)
            If GetShortValue("art_Soort") <> value Then
                SetShortValue("art_Soort", value)
                NotifyPropertyChanged("art_Soort")
            End If
        End Set
    End Property

    ''' <summary>
    ''' DateTime equality compares ticks only and ignores Kind. A value that differs only in being
    ''' Local instead of Utc is not written. The same applies to every DateTime property here.
    ''' </summary>
    Public Property art_RaiUpdateDatum() As DateTime
        Get
            Return GetDateTimeValue("art_RaiUpdateDatum")
        End Get
        Set(value As DateTime)
            If GetDateTimeValue("art_RaiUpdateDatum") <> value Then
                SetDateTimeValue("art_RaiUpdateDatum", value)
                NotifyPropertyChanged("art_RaiUpdateDatum")
            End If
        End Set
    End Property

    Public Property art_AanmaakDatum() As DateTime
        Get
            Return GetDateTimeValue("art_AanmaakDatum")
        End Get
        Set(value As DateTime)
            If GetDateTimeValue("art_AanmaakDatum") <> value Then
                SetDateTimeValue("art_AanmaakDatum", value)
                NotifyPropertyChanged("art_AanmaakDatum")
            End If
        End Set
    End Property

    Public Property art_PrijsUpdateDatum() As DateTime
        Get
            Return GetDateTimeValue("art_PrijsUpdateDatum")
        End Get
        Set(value As DateTime)
            If GetDateTimeValue("art_PrijsUpdateDatum") <> value Then
                SetDateTimeValue("art_PrijsUpdateDatum", value)
                NotifyPropertyChanged("art_PrijsUpdateDatum")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The setter passes any length of text on unchanged. Whether a long value fits the column is
    ''' decided outside this class.
    ''' </summary>
    Public Property art_Kladblok() As String
        Get
            Return GetStringValue("art_Kladblok")
        End Get
        Set(value As String)
            If GetStringValue("art_Kladblok") <> value Then
                SetStringValue("art_Kladblok", value)
                NotifyPropertyChanged("art_Kladblok")
            End If
        End Set
    End Property

    Public Property art_EtiketAfdrukken() As Boolean
        Get
            Return GetBooleanValue("art_EtiketAfdrukken")
        End Get
        Set(value As Boolean)
            If GetBooleanValue("art_EtiketAfdrukken") <> value Then
                SetBooleanValue("art_EtiketAfdrukken", value)
                NotifyPropertyChanged("art_EtiketAfdrukken")
            End If
        End Set
    End Property

    Public Property art_EtiketVastAantal() As Integer
        Get
            Return GetIntegerValue("art_EtiketVastAantal")
        End Get
        Set(value As Integer)
            If GetIntegerValue("art_EtiketVastAantal") <> value Then
                ' There is no range check, so zero or a negative count is written whenever it
                ' differs from the stored value.
                SetIntegerValue("art_EtiketVastAantal", value)
                NotifyPropertyChanged("art_EtiketVastAantal")
            End If
        End Set
    End Property

    Public Property TmsUpdate() As DateTime
        Get
            Return GetDateTimeValue("TmsUpdate")
        End Get
        Set(value As DateTime)
            ' No other setter in this class assigns TmsUpdate. It changes only when code sets it
            ' directly, so edits through the other properties leave it as it was.
            If GetDateTimeValue("TmsUpdate") <> value Then
                SetDateTimeValue("TmsUpdate", value)
                NotifyPropertyChanged("TmsUpdate")
            End If
        End Set
    End Property

    Public Property TmsCreate() As DateTime
        Get
            Return GetDateTimeValue("TmsCreate")
        End Get
        Set(value As DateTime)
            ' TmsCreate is writable like any other column, and the setter does not stop it from
            ' being changed after the row was loaded.
            If GetDateTimeValue("TmsCreate") <> value Then
                SetDateTimeValue("TmsCreate", value)
                NotifyPropertyChanged("TmsCreate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Uid is Integer here but Int16 in DboBTWCodesRow. Code shared between the two types cannot
    ''' assume one type.
    ''' </summary>
    Public Property Uid() As Integer
        Get
            Return GetIntegerValue("Uid")
        End Get
        Set(value As Integer)
            If GetIntegerValue("Uid") <> value Then
                SetIntegerValue("Uid", value)
                ' Changing Uid alters only this wrapper's value. Neither lookup in this class
                ' selects by Uid; GetArtikel selects by art_InternArtikelnr.
                NotifyPropertyChanged("Uid")
            End If
        End Set
    End Property

    Public Property art_GUID() As Guid
        Get
            Return GetGUIDValue("art_GUID")
        End Get
        Set(value As Guid)
            ' Guid equality compares all sixteen bytes, so only an identical value is skipped. No
            ' query in this class selects on this column.
            If GetGUIDValue("art_GUID") <> value Then
                SetGUIDValue("art_GUID", value)
                NotifyPropertyChanged("art_GUID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Creates a row without source data. The Get* values then depend entirely on how the base
    ''' class handles a missing row.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Wraps the given DataRow. GetArtikel and GetArtikelenVoorGroep create instances through this
    ''' constructor.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        MyBase.new(dr)
    End Sub

End Class
