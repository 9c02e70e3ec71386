''' <summary>
''' Wraps one data row of an order-detail sub-line and exposes each column as a typed property.
''' Every getter reads its column through the base class's typed Get helpers. Every setter first
''' compares the stored value with the new one, and only writes through the matching Set helper and
''' raises NotifyPropertyChanged when they differ or when the base's OverwriteMode is on. The base
''' class is parameterised with this class itself. ods_KostprijsArbeid is the one column treated as
''' nullable; it reads and writes the base's linked DataRow directly instead of using the helpers.
''' </summary>
<Serializable()> Public Class DboOrderDetailSubRow
    Inherits Prinevia.QuickORM.ExtDataRowMapper(Of DboOrderDetailSubRow)

    Public Property ods_ID As Guid
        Get
            Return GetGUIDValue("ods_ID")
        End Get
        Set(value As Guid)
            ' VB's Or does not short-circuit, so the stored value is always read before
            ' OverwriteMode is checked. With OverwriteMode off, setting the same Guid again writes
            ' nothing and raises no event. With it on, every assignment rewrites the column and
            ' notifies, even when the value is unchanged.
            If GetGUIDValue("ods_ID") <> value Or Me.OverwriteMode Then
                SetGUIDValue("ods_ID", value)
                ' The notification comes after the store, so a listener that reads ods_ID from its
                ' handler already sees the new value.
                NotifyPropertyChanged("ods_ID")
            End If
        End Set
    End Property

    Public Property ods_OrderDetailID As Guid
        Get
            Return GetGUIDValue("ods_OrderDetailID")
        End Get
        Set(value As Guid)
            ' Guid comparison is by value, so assigning Guid.Empty to a column that already holds
            ' Guid.Empty does nothing unless OverwriteMode is on.
            If GetGUIDValue("ods_OrderDetailID") <> value Or Me.OverwriteMode Then
                SetGUIDValue("ods_OrderDetailID", value)
                NotifyPropertyChanged("ods_OrderDetailID")
            End If
        End Set
    End Property


    Public Property ods_Filiaalnr As Short
        Get
            Return GetShortValue("ods_Filiaalnr")
        End Get
        Set(value As Short)
            ' The value reaching this setter is already a Short. An Integer argument outside
            ' -32768..32767 fails when it is converted, before the comparison runs, and the row is
            ' left untouched.
            If GetShortValue("ods_Filiaalnr") <> value Or Me.OverwriteMode Then
                SetShortValue("ods_Filiaalnr", value)
                NotifyPropertyChanged("ods_Filiaalnr")
            End If
        End Set
    End Property


    Public Property ods_Ordernr As Integer
        Get
            Return GetIntegerValue("ods_Ordernr")
        End Get
        Set(value As Integer)
            If GetIntegerValue("ods_Ordernr") <> value Or Me.OverwriteMode Then
                SetIntegerValue("ods_Ordernr", value)
                NotifyPropertyChanged("ods_Ordernr")
            End If
        End Set
    End Property


    Public Property ods_Regelnr As Integer
        Get
            Return GetIntegerValue("ods_Regelnr")
        End Get
        Set(value As Integer)
            If GetIntegerValue("ods_Regelnr") <> value Or Me.OverwriteMode Then
                SetIntegerValue("ods_Regelnr", value)
                NotifyPropertyChanged("ods_Regelnr")
            End If
        End Set
    End Property


    Public Property ods_InternRegelnr As Integer
        Get
            Return GetIntegerValue("ods_InternRegelnr")
        End Get
        Set(value As Integer)
            If GetIntegerValue("ods_InternRegelnr") <> value Or Me.OverwriteMode Then
                SetIntegerValue("ods_InternRegelnr", value)
                NotifyPropertyChanged("ods_InternRegelnr")
            End If
        End Set
    End Property


    Public Property ods_InternArtikelnr As Integer
        Get
            Return GetIntegerValue("ods_InternArtikelnr")
        End Get
        Set(value As Integer)
            If GetIntegerValue("ods_InternArtikelnr") <> value Or Me.OverwriteMode Then
                SetIntegerValue("ods_InternArtikelnr", value)
                NotifyPropertyChanged("ods_InternArtikelnr")
            End If
        End Set
    End Property


    Public Property ods_Artikelnr As String
        Get
            Return GetStringValue("ods_Artikelnr")
        End Get
        Set(value As String)
            ' The shared String.Equals is ordinal and case-sensitive and accepts Nothing on either
            ' side. Two Nothing values count as equal; Nothing and "" count as different. Changing
            ' "ab12" to "AB12" therefore writes the column and raises one notification.
            If Not String.Equals(GetStringValue("ods_Artikelnr"), value) Or Me.OverwriteMode Then
                SetStringValue("ods_Artikelnr", value)
                NotifyPropertyChanged("ods_Artikelnr")
            End If
        End Set
    End Property


    Public Property ods_Omschrijving As String
        Get
            Return GetStringValue("ods_Omschrijving")
        End Get
        Set(value As String)
            If Not String.Equals(GetStringValue("ods_Omschrijving"), value) Or Me.OverwriteMode Then
                SetStringValue("ods_Omschrijving", value)
                NotifyPropertyChanged("ods_Omschrijving")
            End If
        End Set
    End Property


    Public Property ods_BrutoprijsArtikelStam As Decimal
        Get
            Return GetDecimalValue("ods_BrutoprijsArtikelStam")
        End Get
        Set(value As Decimal)
            ' Decimal equality ignores scale. If the column holds 1.50 and 1.5 is assigned, the
            ' values compare equal, nothing is written, and the stored 1.50 keeps its two decimals
            ' unless OverwriteMode is on.
            If GetDecimalValue("ods_BrutoprijsArtikelStam") <> value Or Me.OverwriteMode Then
                SetDecimalValue("ods_BrutoprijsArtikelStam", value)
                NotifyPropertyChanged("ods_BrutoprijsArtikelStam")
            End If
        End Set
    End Property


    Public Property ods_BrutoprijsOorspronkelijk As Decimal
        Get
            Return GetDecimalValue("ods_BrutoprijsOorspronkelijk")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("ods_BrutoprijsOorspronkelijk") <> value Or Me.OverwriteMode Then
                SetDecimalValue("ods_BrutoprijsOorspronkelijk", value)
                NotifyPropertyChanged("ods_BrutoprijsOorspronkelijk")
            End If
        End Set
    End Property


    Public Property ods_Brutoprijs As Decimal
        Get
            Return GetDecimalValue("ods_Brutoprijs")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("ods_Brutoprijs") <> value Or Me.OverwriteMode Then
                SetDecimalValue("ods_Brutoprijs", value)
                NotifyPropertyChanged("ods_Brutoprijs")
            End If
        End Set
    End Property


    Public Property ods_KortingspercOorspronkelijk As Decimal
        Get
            Return GetDecimalValue("ods_KortingspercOorspronkelijk")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("ods_KortingspercOorspronkelijk") <> value Or Me.OverwriteMode Then
                SetDecimalValue("ods_KortingspercOorspronkelijk", value)
                NotifyPropertyChanged("ods_KortingspercOorspronkelijk")
            End If
        End Set
    End Property


    Public Property ods_Kortingsperc As Decimal
        Get
            Return GetDecimalValue("ods_Kortingsperc")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("ods_Kortingsperc") <> value Or Me.OverwriteMode Then
                SetDecimalValue("ods_Kortingsperc", value)
                NotifyPropertyChanged("ods_Kortingsperc")
            End If
        End Set
    End Property


    Public Property ods_KortingsCode As Integer
        Get
            Return GetIntegerValue("ods_KortingsCode")
        End Get
        Set(value As Integer)
            If GetIntegerValue("ods_KortingsCode") <> value Or Me.OverwriteMode Then
                SetIntegerValue("ods_KortingsCode", value)
                NotifyPropertyChanged("ods_KortingsCode")
            End If
        End Set
    End Property


    Public Property ods_NettoprijsOorspronkelijk As Decimal
        Get
            Return GetDecimalValue("ods_NettoprijsOorspronkelijk")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("ods_NettoprijsOorspronkelijk") <> value Or Me.OverwriteMode Then
                SetDecimalValue("ods_NettoprijsOorspronkelijk", value)
                NotifyPropertyChanged("ods_NettoprijsOorspronkelijk")
            End If
        End Set
    End Property


    Public Property ods_Nettoprijs As Decimal
        Get
            Return GetDecimalValue("ods_Nettoprijs")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("ods_Nettoprijs") <> value Or Me.OverwriteMode Then
                SetDecimalValue("ods_Nettoprijs", value)
                NotifyPropertyChanged("ods_Nettoprijs")
            End If
        End Set
    End Property


    Public Property ods_AantalOorspronkelijk As Decimal
        Get
            Return GetDecimalValue("ods_AantalOorspronkelijk")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("ods_AantalOorspronkelijk") <> value Or Me.OverwriteMode Then
                SetDecimalValue("ods_AantalOorspronkelijk", value)
                NotifyPropertyChanged("ods_AantalOorspronkelijk")
            End If
        End Set
    End Property


    Public Property ods_Aantal As Decimal
        Get
            Return GetDecimalValue("ods_Aantal")
        End Get
        Set(value As Decimal)
            ' Worked example: with 3 stored, assigning 3.0 is a no-op. Assigning 4 stores 4 and
            ' raises exactly one ods_Aantal notification. Assigning 4 again raises nothing.
            If GetDecimalValue("ods_Aantal") <> value Or Me.OverwriteMode Then
                SetDecimalValue("ods_Aantal", value)
                NotifyPropertyChanged("ods_Aantal")
            End If
        End Set
    End Property


    Public Property ods_AantalTeLeveren As Decimal
        Get
            Return GetDecimalValue("ods_AantalTeLeveren")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("ods_AantalTeLeveren") <> value Or Me.OverwriteMode Then
                SetDecimalValue("ods_AantalTeLeveren", value)
                NotifyPropertyChanged("ods_AantalTeLeveren")
            End If
        End Set
    End Property


    Public Property ods_AantalBO As Decimal
        Get
            Return GetDecimalValue("ods_AantalBO")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("ods_AantalBO") <> value Or Me.OverwriteMode Then
                SetDecimalValue("ods_AantalBO", value)
                NotifyPropertyChanged("ods_AantalBO")
            End If
        End Set
    End Property


    Public Property ods_PrijsEenheid As Short
        Get
            Return GetShortValue("ods_PrijsEenheid")
        End Get
        Set(value As Short)
            If GetShortValue("ods_PrijsEenheid") <> value Or Me.OverwriteMode Then
                SetShortValue("ods_PrijsEenheid", value)
                NotifyPropertyChanged("ods_PrijsEenheid")
            End If
        End Set
    End Property


    Public Property ods_VerpakkingsEenheid As String
        Get
            Return GetStringValue("ods_VerpakkingsEenheid")
        End Get
        Set(value As String)
            ' Under the ordinal rule, trailing spaces count as a change, so "ST " replacing "ST"
            ' writes the column and notifies.
            If Not String.Equals(GetStringValue("ods_VerpakkingsEenheid"), value) Or Me.OverwriteMode Then
                SetStringValue("ods_VerpakkingsEenheid", value)
                NotifyPropertyChanged("ods_VerpakkingsEenheid")
            End If
        End Set
    End Property


    Public Property ods_Verkoopeenheid As Decimal
        Get
            Return GetDecimalValue("ods_Verkoopeenheid")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("ods_Verkoopeenheid") <> value Or Me.OverwriteMode Then
                SetDecimalValue("ods_Verkoopeenheid", value)
                NotifyPropertyChanged("ods_Verkoopeenheid")
            End If
        End Set
    End Property


    Public Property ods_Btwcode As Integer
        Get
            Return GetIntegerValue("ods_Btwcode")
        End Get
        Set(value As Integer)
            If GetIntegerValue("ods_Btwcode") <> value Or Me.OverwriteMode Then
                SetIntegerValue("ods_Btwcode", value)
                NotifyPropertyChanged("ods_Btwcode")
            End If
        End Set
    End Property


    Public Property ods_Regelsoort As String
        Get
            Return GetStringValue("ods_Regelsoort")
        End Get
        Set(value As String)
            If Not String.Equals(GetStringValue("ods_Regelsoort"), value) Or Me.OverwriteMode Then
                SetStringValue("ods_Regelsoort", value)
                NotifyPropertyChanged("ods_Regelsoort")
            End If
        End Set
    End Property


    Public Property ods_RegelTotaal As Decimal
        Get
            Return GetDecimalValue("ods_RegelTotaal")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("ods_RegelTotaal") <> value Or Me.OverwriteMode Then
                SetDecimalValue("ods_RegelTotaal", value)
                NotifyPropertyChanged("ods_RegelTotaal")
            End If
        End Set
    End Property


    Public Property ods_ArtikelGroep As Integer
        Get
            Return GetIntegerValue("ods_ArtikelGroep")
        End Get
        Set(value As Integer)
            If GetIntegerValue("ods_ArtikelGroep") <> value Or Me.OverwriteMode Then
                SetIntegerValue("ods_ArtikelGroep", value)
                NotifyPropertyChanged("ods_ArtikelGroep")
            End If
        End Set
    End Property


    Public Property ods_Kourantheidskode As String
        Get
            Return GetStringValue("ods_Kourantheidskode")
        End Get
        Set(value As String)
            If Not String.Equals(GetStringValue("ods_Kourantheidskode"), value) Or Me.OverwriteMode Then
                SetStringValue("ods_Kourantheidskode", value)
                NotifyPropertyChanged("ods_Kourantheidskode")
            End If
        End Set
    End Property


    Public Property ods_Kode_Voorraad As Short
        Get
            Return GetShortValue("ods_Kode_Voorraad")
        End Get
        Set(value As Short)
            If GetShortValue("ods_Kode_Voorraad") <> value Or Me.OverwriteMode Then
                SetShortValue("ods_Kode_Voorraad", value)
                NotifyPropertyChanged("ods_Kode_Voorraad")
            End If
        End Set
    End Property


    Public Property ods_PartsnetOpgehaald As Short
        Get
            Return GetShortValue("ods_PartsnetOpgehaald")
        End Get
        Set(value As Short)
            If GetShortValue("ods_PartsnetOpgehaald") <> value Or Me.OverwriteMode Then
                SetShortValue("ods_PartsnetOpgehaald", value)
                NotifyPropertyChanged("ods_PartsnetOpgehaald")
            End If
        End Set
    End Property


    Public Property ods_PrijsAangepastDoorGebruiker As Integer
        Get
            Return GetIntegerValue("ods_PrijsAangepastDoorGebruiker")
        End Get
        Set(value As Integer)
            If GetIntegerValue("ods_PrijsAangepastDoorGebruiker") <> value Or Me.OverwriteMode Then
                SetIntegerValue("ods_PrijsAangepastDoorGebruiker", value)
                NotifyPropertyChanged("ods_PrijsAangepastDoorGebruiker")
            End If
        End Set
    End Property


    Public Property ods_RegelStatus As Integer
        Get
            Return GetIntegerValue("ods_RegelStatus")
        End Get
        Set(value As Integer)
            If GetIntegerValue("ods_RegelStatus") <> value Or Me.OverwriteMode Then
                SetIntegerValue("ods_RegelStatus", value)
                NotifyPropertyChanged("ods_RegelStatus")
            End If
        End Set
    End Property


    Public Property ods_AantalBesteld As Decimal
        Get
            Return GetDecimalValue("ods_AantalBesteld")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("ods_AantalBesteld") <> value Or Me.OverwriteMode Then
                SetDecimalValue("ods_AantalBesteld", value)
                NotifyPropertyChanged("ods_AantalBesteld")
            End If
        End Set
    End Property


    Public Property TmsCreate As Date
        Get
            Return GetDateTimeValue("TmsCreate")
        End Get
        Set(value As Date)
            ' Date equality compares ticks only and ignores DateTimeKind. A value with the same
            ' ticks but a different Kind is treated as unchanged and is not written.
            If GetDateTimeValue("TmsCreate") <> value Or Me.OverwriteMode Then
                SetDateTimeValue("TmsCreate", value)
                NotifyPropertyChanged("TmsCreate")
            End If
        End Set
    End Property


    Public Property ods_LinkID As Guid
        Get
            Return GetGUIDValue("ods_LinkID")
        End Get
        Set(value As Guid)
            If GetGUIDValue("ods_LinkID") <> value Or Me.OverwriteMode Then
                SetGUIDValue("ods_LinkID", value)
                NotifyPropertyChanged("ods_LinkID")
            End If
        End Set
    End Property


    Public Property ods_Printen As Enums.EwPrintMode
        Get
            ' The column holds an Integer, which is converted to Enums.EwPrintMode on return. Any
            ' stored integer comes back, including one that matches no named member.
            Return GetIntegerValue("ods_Printen")
        End Get
        Set(value As Enums.EwPrintMode)
            ' The enum is compared and stored by its underlying integer value, so the column
            ' receives the numeric code, not the member name.
            If GetIntegerValue("ods_Printen") <> value Or Me.OverwriteMode Then
                SetIntegerValue("ods_Printen", value)
                NotifyPropertyChanged("ods_Printen")
            End If
        End Set
    End Property


    Public Property ods_VerwerkingsID As Integer
        Get
            Return GetIntegerValue("ods_VerwerkingsID")
        End Get
        Set(value As Integer)
            If GetIntegerValue("ods_VerwerkingsID") <> value Or Me.OverwriteMode Then
                SetIntegerValue("ods_VerwerkingsID", value)
                NotifyPropertyChanged("ods_VerwerkingsID")
            End If
        End Set
    End Property


    Public Property ods_VerwerkingKostenKent As Boolean
        Get
            Return GetBooleanValue("ods_VerwerkingKostenKent")
        End Get
        Set(value As Boolean)
            ' Booleans follow the same rule: assigning the current value raises nothing, and
            ' toggling it writes once and notifies once.
            If GetBooleanValue("ods_VerwerkingKostenKent") <> value Or Me.OverwriteMode Then
                SetBooleanValue("ods_VerwerkingKostenKent", value)
                NotifyPropertyChanged("ods_VerwerkingKostenKent")
            End If
        End Set
    End Property


    Public Property ods_BovagKode As Integer
        Get
            Return GetIntegerValue("ods_BovagKode")
        End Get
        Set(value As Integer)
            If GetIntegerValue("ods_BovagKode") <> value Or Me.OverwriteMode Then
                SetIntegerValue("ods_BovagKode", value)
                NotifyPropertyChanged("ods_BovagKode")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Only this property can report a missing value. Nothing means the column holds DBNull, which
    ''' is kept apart from an actual 0.
    ''' </summary>
    Public Property ods_KostprijsArbeid As Decimal?
        Get
            ' IsNull is tested first, so a null column yields Nothing without ever reaching
            ' GetDecimalValue.
            If m_linkedDataRow.IsNull("ods_KostprijsArbeid") Then Return Nothing
            Return GetDecimalValue("ods_KostprijsArbeid")
        End Get
        Set(value As Decimal?)
            ' Clearing skips the comparison and ignores OverwriteMode. It writes DBNull and
            ' notifies on every call, even when the column is already null.
            If Not value.HasValue Then
                m_linkedDataRow("ods_KostprijsArbeid") = DBNull.Value
                NotifyPropertyChanged("ods_KostprijsArbeid")
                Exit Property
            End If
            ' value holds a number here, so the lifted <> between the stored Decimal and the
            ' Decimal? yields a definite True or False.
            If GetDecimalValue("ods_KostprijsArbeid") <> value Or Me.OverwriteMode Then
                ' This writes straight into the linked DataRow column instead of through
                ' SetDecimalValue, the helper the other decimal properties use.
                m_linkedDataRow("ods_KostprijsArbeid") = value
                NotifyPropertyChanged("ods_KostprijsArbeid")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Parameterless construction leaves all row setup to the base constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Passes an existing DataRow to the base, so the property accessors work against a row
    ''' obtained elsewhere.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        MyBase.New(dr)
    End Sub

End Class
