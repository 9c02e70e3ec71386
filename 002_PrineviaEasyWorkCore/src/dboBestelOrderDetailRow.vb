Imports System.Data
Imports Prinevia.Common
Imports Prinevia.GenericResources
Imports Prinevia.QuickORM


''' <summary>
''' Row mapper for one BestelOrderDetail record. Each property reads or writes only its own column,
''' and no setter recomputes another. Keeping bod_Nettoprijs, bod_RegelTotaal and the Response
''' columns consistent is up to the caller.
''' </summary>
<Serializable>
Public Class DboBestelOrderDetailRow
    Inherits ExtDataRowMapper(Of DboBestelOrderDetailRow)

    ''' <summary>
    ''' Short column, holding -32768 to 32767. Converting a wider value such as 40000 to Short
    ''' throws OverflowException before the setter runs.
    ''' </summary>
    Public Property bod_Filiaalnr As Short
        Get
            Return GetShortValue("bod_Filiaalnr")
        End Get
        Set(value As Short)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetShortValue("bod_Filiaalnr") <> value) Or OverwriteMode) Then
                SetShortValue("bod_Filiaalnr", value)
                NotifyPropertyChanged("bod_Filiaalnr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' bod_Ordernr and bod_Ordernrverkoop are independent columns, and setting one does not update
    ''' the other.
    ''' </summary>
    Public Property bod_Ordernr As Integer
        Get
            Return GetIntegerValue("bod_Ordernr")
        End Get
        Set(value As Integer)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetIntegerValue("bod_Ordernr") <> value) Or OverwriteMode) Then
                SetIntegerValue("bod_Ordernr", value)
                NotifyPropertyChanged("bod_Ordernr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' bod_Regelnr is Short, while bod_InternRegelnr, bod_Regelnrverkoop and
    ''' bod_RegelnrOorspronkelijk are Integer. Copying one of those into bod_Regelnr needs a range
    ''' check first.
    ''' </summary>
    Public Property bod_Regelnr As Short
        Get
            Return GetShortValue("bod_Regelnr")
        End Get
        Set(value As Short)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetShortValue("bod_Regelnr") <> value) Or OverwriteMode) Then
                SetShortValue("bod_Regelnr", value)
                NotifyPropertyChanged("bod_Regelnr")
            End If
        End Set
    End Property

    Public Property bod_InternRegelnr As Integer
        Get
            Return GetIntegerValue("bod_InternRegelnr")
        End Get
        Set(value As Integer)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetIntegerValue("bod_InternRegelnr") <> value) Or OverwriteMode) Then
                SetIntegerValue("bod_InternRegelnr", value)
                NotifyPropertyChanged("bod_InternRegelnr")
            End If
        End Set
    End Property

    Public Property bod_InternArtikelnr As Integer
        Get
            Return GetIntegerValue("bod_InternArtikelnr")
        End Get
        Set(value As Integer)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetIntegerValue("bod_InternArtikelnr") <> value) Or OverwriteMode) Then
                SetIntegerValue("bod_InternArtikelnr", value)
                NotifyPropertyChanged("bod_InternArtikelnr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' bod_InternArtikelnr is an Integer, while bod_Artikelnr and bod_ArtikelnrLev are strings.
    ''' They are separate columns and are not kept in step.
    ''' </summary>
    Public Property bod_Artikelnr As String
        Get
            Return GetStringValue("bod_Artikelnr")
        End Get
        Set(value As String)
            'set value only if property value changes, or overwrite guaranteed
            If (Not String.Equals(GetStringValue("bod_Artikelnr"), value) Or OverwriteMode) Then
                SetStringValue("bod_Artikelnr", value)
                NotifyPropertyChanged("bod_Artikelnr")
            End If
        End Set
    End Property

    Public Property bod_ArtikelnrLev As String
        Get
            Return GetStringValue("bod_ArtikelnrLev")
        End Get
        Set(value As String)
            'set value only if property value changes, or overwrite guaranteed
            If (Not String.Equals(GetStringValue("bod_ArtikelnrLev"), value) Or OverwriteMode) Then
                SetStringValue("bod_ArtikelnrLev", value)
                NotifyPropertyChanged("bod_ArtikelnrLev")
            End If
        End Set
    End Property

    Public Property bod_Omschrijving As String
        Get
            Return GetStringValue("bod_Omschrijving")
        End Get
        Set(value As String)
            'set value only if property value changes, or overwrite guaranteed
            If (Not String.Equals(GetStringValue("bod_Omschrijving"), value) Or OverwriteMode) Then
                SetStringValue("bod_Omschrijving", value)
                NotifyPropertyChanged("bod_Omschrijving")
            End If
        End Set
    End Property

    Public Property bod_InkoopprijsArtikelStam As Decimal
        Get
            Return GetDecimalValue("bod_InkoopprijsArtikelStam")
        End Get
        Set(value As Decimal)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetDecimalValue("bod_InkoopprijsArtikelStam") <> value) Or OverwriteMode) Then
                SetDecimalValue("bod_InkoopprijsArtikelStam", value)
                NotifyPropertyChanged("bod_InkoopprijsArtikelStam")
            End If
        End Set
    End Property

    Public Property bod_Brutoprijs As Decimal
        Get
            Return GetDecimalValue("bod_Brutoprijs")
        End Get
        Set(value As Decimal)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetDecimalValue("bod_Brutoprijs") <> value) Or OverwriteMode) Then
                SetDecimalValue("bod_Brutoprijs", value)
                NotifyPropertyChanged("bod_Brutoprijs")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The percentage is stored as given. Nothing here checks its range or derives bod_Nettoprijs
    ''' from it.
    ''' </summary>
    Public Property bod_Kortingsperc As Decimal
        Get
            Return GetDecimalValue("bod_Kortingsperc")
        End Get
        Set(value As Decimal)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetDecimalValue("bod_Kortingsperc") <> value) Or OverwriteMode) Then
                SetDecimalValue("bod_Kortingsperc", value)
                NotifyPropertyChanged("bod_Kortingsperc")
            End If
        End Set
    End Property

    Public Property bod_Nettoprijs As Decimal
        Get
            Return GetDecimalValue("bod_Nettoprijs")
        End Get
        Set(value As Decimal)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetDecimalValue("bod_Nettoprijs") <> value) Or OverwriteMode) Then
                SetDecimalValue("bod_Nettoprijs", value)
                NotifyPropertyChanged("bod_Nettoprijs")
            End If
        End Set
    End Property

    ''' <summary>
    ''' bod_AantalLev, bod_Aantal and bod_AantalOntvangen are separate decimals. No setter keeps any
    ''' relation between them, such as a received amount not exceeding the ordered one.
    ''' </summary>
    Public Property bod_AantalLev As Decimal
        Get
            Return GetDecimalValue("bod_AantalLev")
        End Get
        Set(value As Decimal)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetDecimalValue("bod_AantalLev") <> value) Or OverwriteMode) Then
                SetDecimalValue("bod_AantalLev", value)
                NotifyPropertyChanged("bod_AantalLev")
            End If
        End Set
    End Property

    Public Property bod_Aantal As Decimal
        Get
            Return GetDecimalValue("bod_Aantal")
        End Get
        Set(value As Decimal)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetDecimalValue("bod_Aantal") <> value) Or OverwriteMode) Then
                SetDecimalValue("bod_Aantal", value)
                NotifyPropertyChanged("bod_Aantal")
            End If
        End Set
    End Property

    Public Property bod_AantalOntvangen As Decimal
        Get
            Return GetDecimalValue("bod_AantalOntvangen")
        End Get
        Set(value As Decimal)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetDecimalValue("bod_AantalOntvangen") <> value) Or OverwriteMode) Then
                SetDecimalValue("bod_AantalOntvangen", value)
                NotifyPropertyChanged("bod_AantalOntvangen")
            End If
        End Set
    End Property

    Public Property bod_OmschrijvingResponse As String
        Get
            Return GetStringValue("bod_OmschrijvingResponse")
        End Get
        Set(value As String)
            'set value only if property value changes, or overwrite guaranteed
            If (Not String.Equals(GetStringValue("bod_OmschrijvingResponse"), value) Or OverwriteMode) Then
                SetStringValue("bod_OmschrijvingResponse", value)
                NotifyPropertyChanged("bod_OmschrijvingResponse")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The Response columns sit beside bod_Omschrijving and the price, discount and quantity
    ''' columns but are stored separately. Setting one never updates its counterpart.
    ''' </summary>
    Public Property bod_BrutoprijsResponse As Decimal
        Get
            Return GetDecimalValue("bod_BrutoprijsResponse")
        End Get
        Set(value As Decimal)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetDecimalValue("bod_BrutoprijsResponse") <> value) Or OverwriteMode) Then
                SetDecimalValue("bod_BrutoprijsResponse", value)
                NotifyPropertyChanged("bod_BrutoprijsResponse")
            End If
        End Set
    End Property

    Public Property bod_KortingspercResponse As Decimal
        Get
            Return GetDecimalValue("bod_KortingspercResponse")
        End Get
        Set(value As Decimal)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetDecimalValue("bod_KortingspercResponse") <> value) Or OverwriteMode) Then
                SetDecimalValue("bod_KortingspercResponse", value)
                NotifyPropertyChanged("bod_KortingspercResponse")
            End If
        End Set
    End Property

    Public Property bod_NettoprijsResponse As Decimal
        Get
            Return GetDecimalValue("bod_NettoprijsResponse")
        End Get
        Set(value As Decimal)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetDecimalValue("bod_NettoprijsResponse") <> value) Or OverwriteMode) Then
                SetDecimalValue("bod_NettoprijsResponse", value)
                NotifyPropertyChanged("bod_NettoprijsResponse")
            End If
        End Set
    End Property

    Public Property bod_AantalResponse As Decimal
        Get
            Return GetDecimalValue("bod_AantalResponse")
        End Get
        Set(value As Decimal)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetDecimalValue("bod_AantalResponse") <> value) Or OverwriteMode) Then
                SetDecimalValue("bod_AantalResponse", value)
                NotifyPropertyChanged("bod_AantalResponse")
            End If
        End Set
    End Property

    ''' <summary>
    ''' bod_PrijsEenheid and bod_PrijsEenheidLev are separate Short columns. The setters do not
    ''' convert one into the other or apply either to a price.
    ''' </summary>
    Public Property bod_PrijsEenheid As Short
        Get
            Return GetShortValue("bod_PrijsEenheid")
        End Get
        Set(value As Short)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetShortValue("bod_PrijsEenheid") <> value) Or OverwriteMode) Then
                SetShortValue("bod_PrijsEenheid", value)
                NotifyPropertyChanged("bod_PrijsEenheid")
            End If
        End Set
    End Property

    Public Property bod_PrijsEenheidLev As Short
        Get
            Return GetShortValue("bod_PrijsEenheidLev")
        End Get
        Set(value As Short)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetShortValue("bod_PrijsEenheidLev") <> value) Or OverwriteMode) Then
                SetShortValue("bod_PrijsEenheidLev", value)
                NotifyPropertyChanged("bod_PrijsEenheidLev")
            End If
        End Set
    End Property

    Public Property bod_VerpakkingsEenheid As String
        Get
            Return GetStringValue("bod_VerpakkingsEenheid")
        End Get
        Set(value As String)
            'set value only if property value changes, or overwrite guaranteed
            If (Not String.Equals(GetStringValue("bod_VerpakkingsEenheid"), value) Or OverwriteMode) Then
                SetStringValue("bod_VerpakkingsEenheid", value)
                NotifyPropertyChanged("bod_VerpakkingsEenheid")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The setter accepts zero, and it checks no range for this factor or for bod_BestelEenheid.
    ''' </summary>
    Public Property bod_Verpakkingsfactor As Decimal
        Get
            Return GetDecimalValue("bod_Verpakkingsfactor")
        End Get
        Set(value As Decimal)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetDecimalValue("bod_Verpakkingsfactor") <> value) Or OverwriteMode) Then
                SetDecimalValue("bod_Verpakkingsfactor", value)
                NotifyPropertyChanged("bod_Verpakkingsfactor")
            End If
        End Set
    End Property

    Public Property bod_BestelEenheid As Decimal
        Get
            Return GetDecimalValue("bod_BestelEenheid")
        End Get
        Set(value As Decimal)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetDecimalValue("bod_BestelEenheid") <> value) Or OverwriteMode) Then
                SetDecimalValue("bod_BestelEenheid", value)
                NotifyPropertyChanged("bod_BestelEenheid")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The code is stored as a Short, with no lookup or check in the setter.
    ''' </summary>
    Public Property bod_Btwcode As Short
        Get
            Return GetShortValue("bod_Btwcode")
        End Get
        Set(value As Short)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetShortValue("bod_Btwcode") <> value) Or OverwriteMode) Then
                SetShortValue("bod_Btwcode", value)
                NotifyPropertyChanged("bod_Btwcode")
            End If
        End Set
    End Property

    Public Property bod_Regelsoort As String
        Get
            Return GetStringValue("bod_Regelsoort")
        End Get
        Set(value As String)
            'set value only if property value changes, or overwrite guaranteed
            If (Not String.Equals(GetStringValue("bod_Regelsoort"), value) Or OverwriteMode) Then
                SetStringValue("bod_Regelsoort", value)
                NotifyPropertyChanged("bod_Regelsoort")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This holds a stored total. It is not recalculated when bod_Nettoprijs or bod_Aantal change.
    ''' </summary>
    Public Property bod_RegelTotaal As Decimal
        Get
            Return GetDecimalValue("bod_RegelTotaal")
        End Get
        Set(value As Decimal)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetDecimalValue("bod_RegelTotaal") <> value) Or OverwriteMode) Then
                SetDecimalValue("bod_RegelTotaal", value)
                NotifyPropertyChanged("bod_RegelTotaal")
            End If
        End Set
    End Property

    Public Property bod_Artikelgroep As Integer
        Get
            Return GetIntegerValue("bod_Artikelgroep")
        End Get
        Set(value As Integer)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetIntegerValue("bod_Artikelgroep") <> value) Or OverwriteMode) Then
                SetIntegerValue("bod_Artikelgroep", value)
                NotifyPropertyChanged("bod_Artikelgroep")
            End If
        End Set
    End Property

    Public Property bod_Kourantheidskode As String
        Get
            Return GetStringValue("bod_Kourantheidskode")
        End Get
        Set(value As String)
            'set value only if property value changes, or overwrite guaranteed
            If (Not String.Equals(GetStringValue("bod_Kourantheidskode"), value) Or OverwriteMode) Then
                SetStringValue("bod_Kourantheidskode", value)
                NotifyPropertyChanged("bod_Kourantheidskode")
            End If
        End Set
    End Property

    Public Property bod_Kode_Voorraad As Short
        Get
            Return GetShortValue("bod_Kode_Voorraad")
        End Get
        Set(value As Short)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetShortValue("bod_Kode_Voorraad") <> value) Or OverwriteMode) Then
                SetShortValue("bod_Kode_Voorraad", value)
                NotifyPropertyChanged("bod_Kode_Voorraad")
            End If
        End Set
    End Property

    Public Property bod_Ordernrverkoop As Integer
        Get
            Return GetIntegerValue("bod_Ordernrverkoop")
        End Get
        Set(value As Integer)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetIntegerValue("bod_Ordernrverkoop") <> value) Or OverwriteMode) Then
                SetIntegerValue("bod_Ordernrverkoop", value)
                NotifyPropertyChanged("bod_Ordernrverkoop")
            End If
        End Set
    End Property

    Public Property bod_Regelnrverkoop As Integer
        Get
            Return GetIntegerValue("bod_Regelnrverkoop")
        End Get
        Set(value As Integer)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetIntegerValue("bod_Regelnrverkoop") <> value) Or OverwriteMode) Then
                SetIntegerValue("bod_Regelnrverkoop", value)
                NotifyPropertyChanged("bod_Regelnrverkoop")
            End If
        End Set
    End Property

    Public Property bod_RegelnrOorspronkelijk As Integer
        Get
            Return GetIntegerValue("bod_RegelnrOorspronkelijk")
        End Get
        Set(value As Integer)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetIntegerValue("bod_RegelnrOorspronkelijk") <> value) Or OverwriteMode) Then
                SetIntegerValue("bod_RegelnrOorspronkelijk", value)
                NotifyPropertyChanged("bod_RegelnrOorspronkelijk")
            End If
        End Set
    End Property

    Public Property bod_BrutoprijsLev As Decimal
        Get
            Return GetDecimalValue("bod_BrutoprijsLev")
        End Get
        Set(value As Decimal)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetDecimalValue("bod_BrutoprijsLev") <> value) Or OverwriteMode) Then
                SetDecimalValue("bod_BrutoprijsLev", value)
                NotifyPropertyChanged("bod_BrutoprijsLev")
            End If
        End Set
    End Property

    Public Property bod_NettoprijsLev As Decimal
        Get
            Return GetDecimalValue("bod_NettoprijsLev")
        End Get
        Set(value As Decimal)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetDecimalValue("bod_NettoprijsLev") <> value) Or OverwriteMode) Then
                SetDecimalValue("bod_NettoprijsLev", value)
                NotifyPropertyChanged("bod_NettoprijsLev")
            End If
        End Set
    End Property

    Public Property bod_Kortingscode As Integer
        Get
            Return GetIntegerValue("bod_Kortingscode")
        End Get
        Set(value As Integer)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetIntegerValue("bod_Kortingscode") <> value) Or OverwriteMode) Then
                SetIntegerValue("bod_Kortingscode", value)
                NotifyPropertyChanged("bod_Kortingscode")
            End If
        End Set
    End Property

    ''' <summary>
    ''' TmsUpdate and TmsCreate change only through these setters, and nothing in this class stamps
    ''' them automatically. DateTime equality compares ticks only, so the same clock time with
    ''' another Kind, such as Local versus Utc, is treated as unchanged and not written.
    ''' </summary>
    Public Property TmsUpdate As DateTime
        Get
            Return GetDateTimeValue("TmsUpdate")
        End Get
        Set(value As DateTime)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetDateTimeValue("TmsUpdate") <> value) Or OverwriteMode) Then
                SetDateTimeValue("TmsUpdate", value)
                NotifyPropertyChanged("TmsUpdate")
            End If
        End Set
    End Property

    Public Property TmsCreate As DateTime
        Get
            Return GetDateTimeValue("TmsCreate")
        End Get
        Set(value As DateTime)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetDateTimeValue("TmsCreate") <> value) Or OverwriteMode) Then
                SetDateTimeValue("TmsCreate", value)
                NotifyPropertyChanged("TmsCreate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Uid is Short on this table but Integer on DboBPMRow, so values above 32767 cannot be held
    ''' here.
    ''' </summary>
    Public Property Uid As Short
        Get
            Return GetShortValue("Uid")
        End Get
        Set(value As Short)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetShortValue("Uid") <> value) Or OverwriteMode) Then
                SetShortValue("Uid", value)
                NotifyPropertyChanged("Uid")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Parameterless constructor for a new row. The DataRow constructor below wraps an existing
    ''' record instead.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal dr As DataRow)
        MyBase.New(dr)
    End Sub

End Class
