' Exposes one order detail record as typed properties over a DataRow held by the base mapper. Each
' getter reads its column through a typed base helper. Each setter writes and raises
' NotifyPropertyChanged only when the new value differs from the stored one, or when OverwriteMode
' forces it. All properties share the same linked row, so one setter can change columns that other
' properties read. A few properties differ from that pattern: od_VerwerkingsID also clears both
' line totals, od_KostprijsArbeid can hold DBNull, and od_Printen stores an enum as an integer.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports PrineVia.Business.Framework
Imports PrineVia.Components.Ux
Imports PrineVia.Components.Enums
Imports PrineVia.Components.DataBase
Imports PrineVia.Components.Extern.EasyWork
Imports Prinevia.EasyCore.Controllers
Imports PrineVia.Components.Common

''' <summary>
'''   De DboOrderDetailRow class is een gegenereerde class. LET OP!!! Voeg hier niks aan toe. Gebruik DboOrderDetailController
'''   voor eigen uitbreidingen. Alle eigen uitbreidingen die hier worden gemaakt, gaan verloren bij een
'''   her genereren van de class.   
''' </summary>
<Serializable()> _
Public Class DboOrderDetailRow
    Inherits Prinevia.QuickORM.ExtDataRowMapper(Of DboOrderDetailRow)


#Region "Properties voor database velden"


    ''' <summary>
    ''' Sets the pattern every setter follows: read the stored value, compare, then write and
    ''' notify. With OverwriteMode False, assigning 5 while 5 is stored writes nothing and raises no
    ''' notification. With OverwriteMode True, the same assignment writes 5 again and notifies.
    ''' </summary>
    Public Property od_Filiaalnr() As Short
        Get
            Return GetShortValue("od_Filiaalnr")
        End Get
        Set(ByVal value As Short)
            ' VB's Or does not short-circuit, so the stored value is read even when OverwriteMode
            ' alone would decide the result.
            If GetShortValue("od_Filiaalnr") <> value Or OverwriteMode Then
                SetShortValue("od_Filiaalnr", value)
                ' The notification runs only after the column is written, so listeners that read
                ' the property see the new value.
                NotifyPropertyChanged("od_Filiaalnr")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Integer columns use the same compare-then-write pattern. Assigning 0 over a stored 0 is
    ''' therefore a no-op unless OverwriteMode is on.
    ''' </summary>
    Public Property od_Ordernr() As Integer
        Get
            Return GetIntegerValue("od_Ordernr")
        End Get
        Set(ByVal value As Integer)
            If GetIntegerValue("od_Ordernr") <> value Or OverwriteMode Then
                SetIntegerValue("od_Ordernr", value)
                NotifyPropertyChanged("od_Ordernr")
            End If
        End Set
    End Property


    Public Property od_Regelnr() As Integer
        Get
            Return GetIntegerValue("od_Regelnr")
        End Get
        Set(ByVal value As Integer)
            If GetIntegerValue("od_Regelnr") <> value Or OverwriteMode Then
                SetIntegerValue("od_Regelnr", value)
                NotifyPropertyChanged("od_Regelnr")
            End If
        End Set
    End Property


    Public Property od_InternRegelnr() As Integer
        Get
            Return GetIntegerValue("od_InternRegelnr")
        End Get
        Set(ByVal value As Integer)
            If GetIntegerValue("od_InternRegelnr") <> value Or OverwriteMode Then
                SetIntegerValue("od_InternRegelnr", value)
                NotifyPropertyChanged("od_InternRegelnr")
            End If
        End Set
    End Property


    Public Property od_InternArtikelnr() As Integer
        Get
            Return GetIntegerValue("od_InternArtikelnr")
        End Get
        Set(ByVal value As Integer)
            If GetIntegerValue("od_InternArtikelnr") <> value Or OverwriteMode Then
                SetIntegerValue("od_InternArtikelnr", value)
                NotifyPropertyChanged("od_InternArtikelnr")
            End If
        End Set
    End Property


    ''' <summary>
    ''' String columns compare with the shared String.Equals, which accepts Nothing on either side.
    ''' Nothing versus Nothing counts as equal. Nothing versus "" counts as different, so replacing
    ''' Nothing with an empty string writes and notifies.
    ''' </summary>
    Public Property od_Artikelnr() As String
        Get
            Return GetStringValue("od_Artikelnr")
        End Get
        Set(ByVal value As String)
            ' String.Equals is ordinal and case-sensitive, so changing "abc" to "ABC" counts as a
            ' change and is written.
            If Not String.Equals(GetStringValue("od_Artikelnr"), value) Or OverwriteMode Then
                SetStringValue("od_Artikelnr", value)
                NotifyPropertyChanged("od_Artikelnr")
            End If
        End Set
    End Property


    Public Property od_Omschrijving() As String
        Get
            Return GetStringValue("od_Omschrijving")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(GetStringValue("od_Omschrijving"), value) Or OverwriteMode Then
                SetStringValue("od_Omschrijving", value)
                NotifyPropertyChanged("od_Omschrijving")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Decimal equality ignores trailing zeros. Setting 10.00 when 10.0 is stored compares equal
    ''' and writes nothing unless OverwriteMode is set.
    ''' </summary>
    Public Property od_BrutoprijsArtikelStam() As Decimal
        Get
            Return GetDecimalValue("od_BrutoprijsArtikelStam")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("od_BrutoprijsArtikelStam") <> value Or OverwriteMode Then
                SetDecimalValue("od_BrutoprijsArtikelStam", value)
                NotifyPropertyChanged("od_BrutoprijsArtikelStam")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Stored as its own column. No setter in this class copies between this and od_Brutoprijs, so
    ''' callers must set each one themselves.
    ''' </summary>
    Public Property od_BrutoprijsOorspronkelijk() As Decimal
        Get
            Return GetDecimalValue("od_BrutoprijsOorspronkelijk")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("od_BrutoprijsOorspronkelijk") <> value Or OverwriteMode Then
                SetDecimalValue("od_BrutoprijsOorspronkelijk", value)
                NotifyPropertyChanged("od_BrutoprijsOorspronkelijk")
            End If
        End Set
    End Property


    Public Property od_Brutoprijs() As Decimal
        Get
            Return GetDecimalValue("od_Brutoprijs")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("od_Brutoprijs") <> value Or OverwriteMode Then
                SetDecimalValue("od_Brutoprijs", value)
                NotifyPropertyChanged("od_Brutoprijs")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Kept apart from od_Kortingsperc. Setting either percentage changes no other column here,
    ''' including the net price and line totals.
    ''' </summary>
    Public Property od_KortingspercOorspronkelijk() As Decimal
        Get
            Return GetDecimalValue("od_KortingspercOorspronkelijk")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("od_KortingspercOorspronkelijk") <> value Or OverwriteMode Then
                SetDecimalValue("od_KortingspercOorspronkelijk", value)
                NotifyPropertyChanged("od_KortingspercOorspronkelijk")
            End If
        End Set
    End Property


    Public Property od_Kortingsperc() As Decimal
        Get
            Return GetDecimalValue("od_Kortingsperc")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("od_Kortingsperc") <> value Or OverwriteMode Then
                SetDecimalValue("od_Kortingsperc", value)
                NotifyPropertyChanged("od_Kortingsperc")
            End If
        End Set
    End Property


    Public Property od_KortingsCode() As Integer
        Get
            Return GetIntegerValue("od_KortingsCode")
        End Get
        Set(ByVal value As Integer)
            If GetIntegerValue("od_KortingsCode") <> value Or OverwriteMode Then
                SetIntegerValue("od_KortingsCode", value)
                NotifyPropertyChanged("od_KortingsCode")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Net price columns are plain stored values. No setter in this class derives them from the
    ''' gross price or the discount percentage.
    ''' </summary>
    Public Property od_NettoprijsOorspronkelijk() As Decimal
        Get
            Return GetDecimalValue("od_NettoprijsOorspronkelijk")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("od_NettoprijsOorspronkelijk") <> value Or OverwriteMode Then
                SetDecimalValue("od_NettoprijsOorspronkelijk", value)
                NotifyPropertyChanged("od_NettoprijsOorspronkelijk")
            End If
        End Set
    End Property


    Public Property od_Nettoprijs() As Decimal
        Get
            Return GetDecimalValue("od_Nettoprijs")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("od_Nettoprijs") <> value Or OverwriteMode Then
                SetDecimalValue("od_Nettoprijs", value)
                NotifyPropertyChanged("od_Nettoprijs")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Like the other quantity columns, this one is independent. Changing od_Aantal does not update
    ''' it, od_AantalTeLeveren, od_AantalBO or od_AantalBesteld.
    ''' </summary>
    Public Property od_AantalOorspronkelijk() As Decimal
        Get
            Return GetDecimalValue("od_AantalOorspronkelijk")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("od_AantalOorspronkelijk") <> value Or OverwriteMode Then
                SetDecimalValue("od_AantalOorspronkelijk", value)
                NotifyPropertyChanged("od_AantalOorspronkelijk")
            End If
        End Set
    End Property


    Public Property od_Aantal() As Decimal
        Get
            Return GetDecimalValue("od_Aantal")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("od_Aantal") <> value Or OverwriteMode Then
                SetDecimalValue("od_Aantal", value)
                NotifyPropertyChanged("od_Aantal")
            End If
        End Set
    End Property


    Public Property od_AantalTeLeveren() As Decimal
        Get
            Return GetDecimalValue("od_AantalTeLeveren")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("od_AantalTeLeveren") <> value Or OverwriteMode Then
                SetDecimalValue("od_AantalTeLeveren", value)
                NotifyPropertyChanged("od_AantalTeLeveren")
            End If
        End Set
    End Property


    Public Property od_AantalBO() As Decimal
        Get
            Return GetDecimalValue("od_AantalBO")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("od_AantalBO") <> value Or OverwriteMode Then
                SetDecimalValue("od_AantalBO", value)
                NotifyPropertyChanged("od_AantalBO")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Short columns follow the same pattern. The setter accepts only Short, so callers with an
    ''' Integer must convert it, and values outside the Short range fail before the setter runs.
    ''' </summary>
    Public Property od_PrijsEenheid() As Short
        Get
            Return GetShortValue("od_PrijsEenheid")
        End Get
        Set(ByVal value As Short)
            If GetShortValue("od_PrijsEenheid") <> value Or OverwriteMode Then
                SetShortValue("od_PrijsEenheid", value)
                NotifyPropertyChanged("od_PrijsEenheid")
            End If
        End Set
    End Property


    Public Property od_VerpakkingsEenheid() As String
        Get
            Return GetStringValue("od_VerpakkingsEenheid")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(GetStringValue("od_VerpakkingsEenheid"), value) Or OverwriteMode Then
                SetStringValue("od_VerpakkingsEenheid", value)
                NotifyPropertyChanged("od_VerpakkingsEenheid")
            End If
        End Set
    End Property


    Public Property od_Verkoopeenheid() As Decimal
        Get
            Return GetDecimalValue("od_Verkoopeenheid")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("od_Verkoopeenheid") <> value Or OverwriteMode Then
                SetDecimalValue("od_Verkoopeenheid", value)
                NotifyPropertyChanged("od_Verkoopeenheid")
            End If
        End Set
    End Property


    Public Property od_Btwcode() As Integer
        Get
            Return GetIntegerValue("od_Btwcode")
        End Get
        Set(ByVal value As Integer)
            If GetIntegerValue("od_Btwcode") <> value Or OverwriteMode Then
                SetIntegerValue("od_Btwcode", value)
                NotifyPropertyChanged("od_Btwcode")
            End If
        End Set
    End Property


    Public Property od_Regelsoort() As String
        Get
            Return GetStringValue("od_Regelsoort")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(GetStringValue("od_Regelsoort"), value) Or OverwriteMode Then
                SetStringValue("od_Regelsoort", value)
                NotifyPropertyChanged("od_Regelsoort")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Besides its own setter, this column is also set to zero from the od_VerwerkingsID setter.
    ''' That path raises no od_RegelTotaal notification, so bound listeners are not told of the
    ''' change.
    ''' </summary>
    Public Property od_RegelTotaal() As Decimal
        Get
            Return GetDecimalValue("od_RegelTotaal")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("od_RegelTotaal") <> value Or OverwriteMode Then
                SetDecimalValue("od_RegelTotaal", value)
                NotifyPropertyChanged("od_RegelTotaal")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Like od_RegelTotaal, this is also cleared by a nonzero od_VerwerkingsID without its own
    ''' change notification.
    ''' </summary>
    Public Property od_RegelTotaalInclBTW() As Decimal
        Get
            Return GetDecimalValue("od_RegelTotaalInclBTW")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("od_RegelTotaalInclBTW") <> value Or OverwriteMode Then
                SetDecimalValue("od_RegelTotaalInclBTW", value)
                NotifyPropertyChanged("od_RegelTotaalInclBTW")
            End If
        End Set
    End Property


    Public Property od_ArtikelGroep() As Integer
        Get
            Return GetIntegerValue("od_ArtikelGroep")
        End Get
        Set(ByVal value As Integer)
            If GetIntegerValue("od_ArtikelGroep") <> value Or OverwriteMode Then
                SetIntegerValue("od_ArtikelGroep", value)
                NotifyPropertyChanged("od_ArtikelGroep")
            End If
        End Set
    End Property


    Public Property od_Kourantheidskode() As String
        Get
            Return GetStringValue("od_Kourantheidskode")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(GetStringValue("od_Kourantheidskode"), value) Or OverwriteMode Then
                SetStringValue("od_Kourantheidskode", value)
                NotifyPropertyChanged("od_Kourantheidskode")
            End If
        End Set
    End Property


    Public Property od_Kode_Voorraad() As Short
        Get
            Return GetShortValue("od_Kode_Voorraad")
        End Get
        Set(ByVal value As Short)
            If GetShortValue("od_Kode_Voorraad") <> value Or OverwriteMode Then
                SetShortValue("od_Kode_Voorraad", value)
                NotifyPropertyChanged("od_Kode_Voorraad")
            End If
        End Set
    End Property


    Public Property od_PartsnetOpgehaald() As Short
        Get
            Return GetShortValue("od_PartsnetOpgehaald")
        End Get
        Set(ByVal value As Short)
            If GetShortValue("od_PartsnetOpgehaald") <> value Or OverwriteMode Then
                SetShortValue("od_PartsnetOpgehaald", value)
                NotifyPropertyChanged("od_PartsnetOpgehaald")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Declared as Integer rather than Boolean. Any integer can be stored, and the setter only
    ''' checks it against the current value.
    ''' </summary>
    Public Property od_PrijsAangepastDoorGebruiker() As Integer
        Get
            Return GetIntegerValue("od_PrijsAangepastDoorGebruiker")
        End Get
        Set(ByVal value As Integer)
            If GetIntegerValue("od_PrijsAangepastDoorGebruiker") <> value Or OverwriteMode Then
                SetIntegerValue("od_PrijsAangepastDoorGebruiker", value)
                NotifyPropertyChanged("od_PrijsAangepastDoorGebruiker")
            End If
        End Set
    End Property


    Public Property od_RegelStatus() As Integer
        Get
            Return GetIntegerValue("od_RegelStatus")
        End Get
        Set(ByVal value As Integer)
            If GetIntegerValue("od_RegelStatus") <> value Or OverwriteMode Then
                SetIntegerValue("od_RegelStatus", value)
                NotifyPropertyChanged("od_RegelStatus")
            End If
        End Set
    End Property


    Public Property od_AantalBesteld() As Decimal
        Get
            Return GetDecimalValue("od_AantalBesteld")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("od_AantalBesteld") <> value Or OverwriteMode Then
                SetDecimalValue("od_AantalBesteld", value)
                NotifyPropertyChanged("od_AantalBesteld")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Date values compare by their full ticks. Two moments differing by one millisecond are
    ''' unequal, so the setter writes and notifies.
    ''' </summary>
    Public Property TmsCreate() As Date
        Get
            Return GetDateTimeValue("TmsCreate")
        End Get
        Set(ByVal value As Date)
            If GetDateTimeValue("TmsCreate") <> value Or OverwriteMode Then
                SetDateTimeValue("TmsCreate", value)
                NotifyPropertyChanged("TmsCreate")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Guid comparison is by value. Assigning a new Guid with the same bytes as the stored one is a
    ''' no-op unless OverwriteMode is set.
    ''' </summary>
    Public Property od_LinkID() As Guid
        Get
            Return GetGUIDValue("od_LinkID")
        End Get
        Set(ByVal value As Guid)
            If GetGUIDValue("od_LinkID") <> value Or OverwriteMode Then
                SetGUIDValue("od_LinkID", value)
                NotifyPropertyChanged("od_LinkID")
            End If
        End Set
    End Property


    Public Property od_UniqueID() As Guid
        Get
            Return GetGUIDValue("od_UniqueID")
        End Get
        Set(ByVal value As Guid)
            If GetGUIDValue("od_UniqueID") <> value Or OverwriteMode Then
                SetGUIDValue("od_UniqueID", value)
                NotifyPropertyChanged("od_UniqueID")
            End If
        End Set
    End Property


    ''' <summary>
    ''' The column holds an integer that the getter converts to EwPrintMode. An integer with no
    ''' matching enum member is still returned as that numeric enum value, not rejected.
    ''' </summary>
    Public Property od_Printen() As Prinevia.EasyWork.Core.Enums.EwPrintMode
        Get
            Return GetIntegerValue("od_Printen")
        End Get
        Set(ByVal value As Prinevia.EasyWork.Core.Enums.EwPrintMode)
            ' CInt turns the enum into its numeric value so it can be compared with the stored
            ' integer and passed to the integer setter.
            If GetIntegerValue("od_Printen") <> CInt(value) Or OverwriteMode Then
                SetIntegerValue("od_Printen", value)
                NotifyPropertyChanged("od_Printen")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Unlike the other setters, this one changes more than its own column. Any nonzero value also
    ''' zeroes both line totals.
    ''' </summary>
    Public Property od_VerwerkingsID() As Integer
        Get
            Return GetIntegerValue("od_VerwerkingsID")
        End Get
        Set(ByVal value As Integer)
            If GetIntegerValue("od_VerwerkingsID") <> value Or OverwriteMode Then
                SetIntegerValue("od_VerwerkingsID", value)
                ' Setting 12 over a stored 0 writes 12, then sets both totals to 0. Setting 0
                ' afterwards writes 0 but leaves the totals at zero; they are not restored.
                If Not value = 0 Then
                    ' The totals are cleared before the od_VerwerkingsID notification, so a
                    ' listener reacting to that notification already reads zero totals.
                    SetDecimalValue("od_Regeltotaal", 0.0)
                    SetDecimalValue("od_RegelTotaalInclBTW", 0.0)
                End If
                NotifyPropertyChanged("od_VerwerkingsID")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Boolean columns use the same pattern. Assigning False over a stored False does nothing
    ''' unless OverwriteMode is on.
    ''' </summary>
    Public Property od_VerwerkingKostenKent() As Boolean
        Get
            Return GetBooleanValue("od_VerwerkingKostenKent")
        End Get
        Set(ByVal value As Boolean)
            If GetBooleanValue("od_VerwerkingKostenKent") <> value Or OverwriteMode Then
                SetBooleanValue("od_VerwerkingKostenKent", value)
                NotifyPropertyChanged("od_VerwerkingKostenKent")
            End If
        End Set
    End Property


    ''' <summary>
    ''' A plain Integer column. No setter here validates its value or links it to another column.
    ''' </summary>
    Public Property od_BovagKode() As Integer
        Get
            Return GetIntegerValue("od_BovagKode")
        End Get
        Set(ByVal value As Integer)
            If GetIntegerValue("od_BovagKode") <> value Or OverwriteMode Then
                SetIntegerValue("od_BovagKode", value)
                NotifyPropertyChanged("od_BovagKode")
            End If
        End Set
    End Property


    ''' <summary>
    ''' The only nullable property in the class. It checks the linked row for DBNull itself, because
    ''' the Decimal helper returns a plain Decimal that cannot carry "no value".
    ''' </summary>
    Public Property od_KostprijsArbeid() As Nullable(Of Decimal)
        Get
            ' A DBNull column returns Nothing, which arrives as an empty Nullable(Of Decimal)
            ' rather than as zero.
            If m_linkedDataRow.IsNull("od_KostprijsArbeid") Then Return Nothing
            Return GetDecimalValue("od_KostprijsArbeid")
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            ' When value is empty, the comparison yields Nothing, but True Or Nothing is True, so
            ' assigning Nothing always writes DBNull and notifies, even if the column is already
            ' null. With a value, 12.5 over a stored 12.5 compares False and is skipped unless
            ' OverwriteMode is set.
            If Not value.HasValue Or GetDecimalValue("od_KostprijsArbeid") <> value Or OverwriteMode Then
                If Not value.HasValue Then
                    ' Writes straight to the row instead of through a typed setter, because
                    ' DBNull.Value is the only way to store a database null in a DataRow column.
                    m_linkedDataRow.Item("od_KostprijsArbeid") = DBNull.Value
                Else
                    ' A Nullable holding a value boxes to its underlying Decimal, so the column
                    ' receives an ordinary Decimal.
                    m_linkedDataRow.Item("od_KostprijsArbeid") = value
                End If
                ' One notification covers both branches, so listeners are told about a change to
                ' null and a change to a number the same way.
                NotifyPropertyChanged("od_KostprijsArbeid")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Same Guid pattern as od_LinkID. Assigning Guid.Empty over a stored Guid.Empty is a no-op
    ''' unless OverwriteMode is on.
    ''' </summary>
    Public Property od_AutoverkoopDetailGuid() As Guid
        Get
            Return GetGUIDValue("od_AutoverkoopDetailGuid")
        End Get
        Set(ByVal value As Guid)
            If GetGUIDValue("od_AutoverkoopDetailGuid") <> value Or OverwriteMode Then
                SetGUIDValue("od_AutoverkoopDetailGuid", value)
                NotifyPropertyChanged("od_AutoverkoopDetailGuid")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Leaves the setup of the linked row to the base mapper's parameterless constructor. Every
    ''' property reads and writes through that row.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Hands an existing DataRow to the base mapper, so the properties read and write that row's
    ''' columns instead of a new one.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        MyBase.New(dr)
    End Sub

#End Region

End Class
