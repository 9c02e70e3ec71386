' Maps one row of the PrintReport table onto typed properties, and offers a shared query that
' loads such rows by layout type. Each property reads its column through a typed getter keyed by
' the column name. Its setter stores the value and raises a change notification only when the
' value differs from the stored one or when the base class's OverwriteMode is on. Column state
' lives in the base ExtDataRowMapper, so these properties and their notifications follow whatever
' row the mapper holds.
#Region " Imports "
Imports System
Imports Prinevia.Common.Data
Imports Prinevia.QuickORM
#End Region

#Region " DboPrintReport "

''' <summary>
''' Serializable lets the runtime's serialization formatters accept instances; that only succeeds if
''' everything reachable from the base class is serializable as well.
''' </summary>
<Serializable> _
Public Class DboPrintReportRow
    Inherits ExtDataRowMapper(Of DboPrintReportRow)

#Region " Properties "

    ''' <summary>
    ''' Every property below follows this pattern. The column-name literal must match the database
    ''' column exactly, because the read, the change test and the write all look it up by that
    ''' string. The same literal goes to NotifyPropertyChanged, so listeners receive the column name
    ''' as the property name.
    ''' </summary>
    Public Property pr_InternPrintNr() As Int32
        Get
            ' Each read calls GetIntegerValue anew; this class keeps no copy of the value.
            Return Me.GetIntegerValue("pr_InternPrintNr")
        End Get
        Set(ByVal value As Int32)
            ' Or evaluates both operands, so the stored value is read on every assignment, even
            ' when OverwriteMode is already true; the outcome is the same as a short-circuit test.
            ' Example: with 5 stored and 5 assigned while OverwriteMode is off, False Or False
            ' skips the write and no event fires.
            If Me.GetIntegerValue("pr_InternPrintNr") <> value Or Me.OverwriteMode Then
                Me.SetIntegerValue("pr_InternPrintNr", value)
                ' The notification comes after the write, so a handler that reads the property
                ' already sees the new value.
                Me.NotifyPropertyChanged("pr_InternPrintNr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Int16 columns go through GetShortValue and SetShortValue. A caller holding an Integer must
    ''' keep it within -32768 to 32767, or the conversion to Int16 fails before the setter runs.
    ''' </summary>
    Public Property pr_PrintSoort() As Int16
        Get
            Return Me.GetShortValue("pr_PrintSoort")
        End Get
        Set(ByVal value As Int16)
            If Me.GetShortValue("pr_PrintSoort") <> value Or Me.OverwriteMode Then
                Me.SetShortValue("pr_PrintSoort", value)
                Me.NotifyPropertyChanged("pr_PrintSoort")
            End If
        End Set
    End Property

    Public Property pr_SoortLayout() As String
        Get
            Return Me.GetStringValue("pr_SoortLayout")
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals is ordinal and case-sensitive. It treats two Nothing values
            ' as equal but Nothing and an empty string as different. Example: with "abc" stored,
            ' assigning "ABC" counts as a change and is written; if the getter returns Nothing and
            ' "" is assigned, that is written too.
            If Not String.Equals(Me.GetStringValue("pr_SoortLayout"), value) Or Me.OverwriteMode Then
                Me.SetStringValue("pr_SoortLayout", value)
                Me.NotifyPropertyChanged("pr_SoortLayout")
            End If
        End Set
    End Property

    Public Property pr_Customlayoutnr() As Int32
        Get
            Return Me.GetIntegerValue("pr_Customlayoutnr")
        End Get
        Set(ByVal value As Int32)
            If Me.GetIntegerValue("pr_Customlayoutnr") <> value Or Me.OverwriteMode Then
                Me.SetIntegerValue("pr_Customlayoutnr", value)
                Me.NotifyPropertyChanged("pr_Customlayoutnr")
            End If
        End Set
    End Property

    Public Property pr_Omschrijving() As String
        Get
            Return Me.GetStringValue("pr_Omschrijving")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(Me.GetStringValue("pr_Omschrijving"), value) Or Me.OverwriteMode Then
                Me.SetStringValue("pr_Omschrijving", value)
                Me.NotifyPropertyChanged("pr_Omschrijving")
            End If
        End Set
    End Property

    Public Property pr_Locked() As Boolean
        Get
            Return Me.GetBooleanValue("pr_Locked")
        End Get
        Set(ByVal value As Boolean)
            ' Booleans compare with <>, so outside overwrite mode only an actual flip between True
            ' and False causes a write and a notification.
            If Me.GetBooleanValue("pr_Locked") <> value Or Me.OverwriteMode Then
                Me.SetBooleanValue("pr_Locked", value)
                Me.NotifyPropertyChanged("pr_Locked")
            End If
        End Set
    End Property

    Public Property pr_StdReport() As Boolean
        Get
            Return Me.GetBooleanValue("pr_StdReport")
        End Get
        Set(ByVal value As Boolean)
            If Me.GetBooleanValue("pr_StdReport") <> value Or Me.OverwriteMode Then
                Me.SetBooleanValue("pr_StdReport", value)
                Me.NotifyPropertyChanged("pr_StdReport")
            End If
        End Set
    End Property

    Public Property pr_StdReportnr() As Int16
        Get
            Return Me.GetShortValue("pr_StdReportnr")
        End Get
        Set(ByVal value As Int16)
            If Me.GetShortValue("pr_StdReportnr") <> value Or Me.OverwriteMode Then
                Me.SetShortValue("pr_StdReportnr", value)
                Me.NotifyPropertyChanged("pr_StdReportnr")
            End If
        End Set
    End Property

    Public Property pr_DefaultReport() As Boolean
        Get
            Return Me.GetBooleanValue("pr_DefaultReport")
        End Get
        Set(ByVal value As Boolean)
            If Me.GetBooleanValue("pr_DefaultReport") <> value Or Me.OverwriteMode Then
                Me.SetBooleanValue("pr_DefaultReport", value)
                Me.NotifyPropertyChanged("pr_DefaultReport")
            End If
        End Set
    End Property

    Public Property pr_Selectie() As String
        Get
            Return Me.GetStringValue("pr_Selectie")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(Me.GetStringValue("pr_Selectie"), value) Or Me.OverwriteMode Then
                Me.SetStringValue("pr_Selectie", value)
                Me.NotifyPropertyChanged("pr_Selectie")
            End If
        End Set
    End Property

    Public Property pr_Vergelijk() As String
        Get
            Return Me.GetStringValue("pr_Vergelijk")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(Me.GetStringValue("pr_Vergelijk"), value) Or Me.OverwriteMode Then
                Me.SetStringValue("pr_Vergelijk", value)
                Me.NotifyPropertyChanged("pr_Vergelijk")
            End If
        End Set
    End Property

    Public Property pr_GroupBy() As String
        Get
            Return Me.GetStringValue("pr_GroupBy")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(Me.GetStringValue("pr_GroupBy"), value) Or Me.OverwriteMode Then
                Me.SetStringValue("pr_GroupBy", value)
                Me.NotifyPropertyChanged("pr_GroupBy")
            End If
        End Set
    End Property

    Public Property pr_OrderBy() As String
        Get
            Return Me.GetStringValue("pr_OrderBy")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(Me.GetStringValue("pr_OrderBy"), value) Or Me.OverwriteMode Then
                Me.SetStringValue("pr_OrderBy", value)
                Me.NotifyPropertyChanged("pr_OrderBy")
            End If
        End Set
    End Property

    Public Property pr_SubtotaalveldId() As String
        Get
            Return Me.GetStringValue("pr_SubtotaalveldId")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(Me.GetStringValue("pr_SubtotaalveldId"), value) Or Me.OverwriteMode Then
                Me.SetStringValue("pr_SubtotaalveldId", value)
                Me.NotifyPropertyChanged("pr_SubtotaalveldId")
            End If
        End Set
    End Property

    Public Property pr_ExtraWhere() As String
        Get
            Return Me.GetStringValue("pr_ExtraWhere")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(Me.GetStringValue("pr_ExtraWhere"), value) Or Me.OverwriteMode Then
                Me.SetStringValue("pr_ExtraWhere", value)
                Me.NotifyPropertyChanged("pr_ExtraWhere")
            End If
        End Set
    End Property

    Public Property pr_LayoutSettings() As String
        Get
            Return Me.GetStringValue("pr_LayoutSettings")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(Me.GetStringValue("pr_LayoutSettings"), value) Or Me.OverwriteMode Then
                Me.SetStringValue("pr_LayoutSettings", value)
                Me.NotifyPropertyChanged("pr_LayoutSettings")
            End If
        End Set
    End Property

    Public Property pr_MargeLeft() As Int32
        Get
            Return Me.GetIntegerValue("pr_MargeLeft")
        End Get
        Set(ByVal value As Int32)
            If Me.GetIntegerValue("pr_MargeLeft") <> value Or Me.OverwriteMode Then
                Me.SetIntegerValue("pr_MargeLeft", value)
                Me.NotifyPropertyChanged("pr_MargeLeft")
            End If
        End Set
    End Property

    Public Property pr_MargeRight() As Int32
        Get
            Return Me.GetIntegerValue("pr_MargeRight")
        End Get
        Set(ByVal value As Int32)
            If Me.GetIntegerValue("pr_MargeRight") <> value Or Me.OverwriteMode Then
                Me.SetIntegerValue("pr_MargeRight", value)
                Me.NotifyPropertyChanged("pr_MargeRight")
            End If
        End Set
    End Property

    Public Property pr_MargeTop() As Int32
        Get
            Return Me.GetIntegerValue("pr_MargeTop")
        End Get
        Set(ByVal value As Int32)
            If Me.GetIntegerValue("pr_MargeTop") <> value Or Me.OverwriteMode Then
                Me.SetIntegerValue("pr_MargeTop", value)
                Me.NotifyPropertyChanged("pr_MargeTop")
            End If
        End Set
    End Property

    Public Property pr_MargeBottom() As Int32
        Get
            Return Me.GetIntegerValue("pr_MargeBottom")
        End Get
        Set(ByVal value As Int32)
            If Me.GetIntegerValue("pr_MargeBottom") <> value Or Me.OverwriteMode Then
                Me.SetIntegerValue("pr_MargeBottom", value)
                Me.NotifyPropertyChanged("pr_MargeBottom")
            End If
        End Set
    End Property

    Public Property pr_Orientation() As Int16
        Get
            Return Me.GetShortValue("pr_Orientation")
        End Get
        Set(ByVal value As Int16)
            If Me.GetShortValue("pr_Orientation") <> value Or Me.OverwriteMode Then
                Me.SetShortValue("pr_Orientation", value)
                Me.NotifyPropertyChanged("pr_Orientation")
            End If
        End Set
    End Property

    Public Property pr_StandaardAantalAfdrukken() As Int16
        Get
            Return Me.GetShortValue("pr_StandaardAantalAfdrukken")
        End Get
        Set(ByVal value As Int16)
            If Me.GetShortValue("pr_StandaardAantalAfdrukken") <> value Or Me.OverwriteMode Then
                Me.SetShortValue("pr_StandaardAantalAfdrukken", value)
                Me.NotifyPropertyChanged("pr_StandaardAantalAfdrukken")
            End If
        End Set
    End Property

    Public Property pr_TotaalVoetOnderData() As Boolean
        Get
            Return Me.GetBooleanValue("pr_TotaalVoetOnderData")
        End Get
        Set(ByVal value As Boolean)
            If Me.GetBooleanValue("pr_TotaalVoetOnderData") <> value Or Me.OverwriteMode Then
                Me.SetBooleanValue("pr_TotaalVoetOnderData", value)
                Me.NotifyPropertyChanged("pr_TotaalVoetOnderData")
            End If
        End Set
    End Property

    Public Property pr_Regelonderdrukken() As Boolean
        Get
            Return Me.GetBooleanValue("pr_Regelonderdrukken")
        End Get
        Set(ByVal value As Boolean)
            If Me.GetBooleanValue("pr_Regelonderdrukken") <> value Or Me.OverwriteMode Then
                Me.SetBooleanValue("pr_Regelonderdrukken", value)
                Me.NotifyPropertyChanged("pr_Regelonderdrukken")
            End If
        End Set
    End Property

    Public Property pr_PerSubGroepNieuwePagina() As Boolean
        Get
            Return Me.GetBooleanValue("pr_PerSubGroepNieuwePagina")
        End Get
        Set(ByVal value As Boolean)
            If Me.GetBooleanValue("pr_PerSubGroepNieuwePagina") <> value Or Me.OverwriteMode Then
                Me.SetBooleanValue("pr_PerSubGroepNieuwePagina", value)
                Me.NotifyPropertyChanged("pr_PerSubGroepNieuwePagina")
            End If
        End Set
    End Property

    Public Property pr_LayoutVerbergen() As Boolean
        Get
            Return Me.GetBooleanValue("pr_LayoutVerbergen")
        End Get
        Set(ByVal value As Boolean)
            If Me.GetBooleanValue("pr_LayoutVerbergen") <> value Or Me.OverwriteMode Then
                Me.SetBooleanValue("pr_LayoutVerbergen", value)
                Me.NotifyPropertyChanged("pr_LayoutVerbergen")
            End If
        End Set
    End Property

    Public Property pr_TotVoetOverslaan() As Boolean
        Get
            Return Me.GetBooleanValue("pr_TotVoetOverslaan")
        End Get
        Set(ByVal value As Boolean)
            If Me.GetBooleanValue("pr_TotVoetOverslaan") <> value Or Me.OverwriteMode Then
                Me.SetBooleanValue("pr_TotVoetOverslaan", value)
                Me.NotifyPropertyChanged("pr_TotVoetOverslaan")
            End If
        End Set
    End Property

    Public Property pr_PaperHeight() As Int32
        Get
            Return Me.GetIntegerValue("pr_PaperHeight")
        End Get
        Set(ByVal value As Int32)
            If Me.GetIntegerValue("pr_PaperHeight") <> value Or Me.OverwriteMode Then
                Me.SetIntegerValue("pr_PaperHeight", value)
                Me.NotifyPropertyChanged("pr_PaperHeight")
            End If
        End Set
    End Property

    Public Property pr_PaperWidth() As Int32
        Get
            Return Me.GetIntegerValue("pr_PaperWidth")
        End Get
        Set(ByVal value As Int32)
            If Me.GetIntegerValue("pr_PaperWidth") <> value Or Me.OverwriteMode Then
                Me.SetIntegerValue("pr_PaperWidth", value)
                Me.NotifyPropertyChanged("pr_PaperWidth")
            End If
        End Set
    End Property

    Public Property pr_Paper() As String
        Get
            Return Me.GetStringValue("pr_Paper")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(Me.GetStringValue("pr_Paper"), value) Or Me.OverwriteMode Then
                Me.SetStringValue("pr_Paper", value)
                Me.NotifyPropertyChanged("pr_Paper")
            End If
        End Set
    End Property

    Public Property pr_LayoutFunctie() As Int16
        Get
            Return Me.GetShortValue("pr_LayoutFunctie")
        End Get
        Set(ByVal value As Int16)
            If Me.GetShortValue("pr_LayoutFunctie") <> value Or Me.OverwriteMode Then
                Me.SetShortValue("pr_LayoutFunctie", value)
                Me.NotifyPropertyChanged("pr_LayoutFunctie")
            End If
        End Set
    End Property

    Public Property pr_SpecifiekePrinter() As Int32
        Get
            Return Me.GetIntegerValue("pr_SpecifiekePrinter")
        End Get
        Set(ByVal value As Int32)
            If Me.GetIntegerValue("pr_SpecifiekePrinter") <> value Or Me.OverwriteMode Then
                Me.SetIntegerValue("pr_SpecifiekePrinter", value)
                Me.NotifyPropertyChanged("pr_SpecifiekePrinter")
            End If
        End Set
    End Property

    Public Property pr_ExportBestand() As String
        Get
            Return Me.GetStringValue("pr_ExportBestand")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(Me.GetStringValue("pr_ExportBestand"), value) Or Me.OverwriteMode Then
                Me.SetStringValue("pr_ExportBestand", value)
                Me.NotifyPropertyChanged("pr_ExportBestand")
            End If
        End Set
    End Property

    Public Property pr_Sjabloon() As String
        Get
            Return Me.GetStringValue("pr_Sjabloon")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(Me.GetStringValue("pr_Sjabloon"), value) Or Me.OverwriteMode Then
                Me.SetStringValue("pr_Sjabloon", value)
                Me.NotifyPropertyChanged("pr_Sjabloon")
            End If
        End Set
    End Property

    Public Property pr_AchtergrondAfbeeldingId() As Int32
        Get
            Return Me.GetIntegerValue("pr_AchtergrondAfbeeldingId")
        End Get
        Set(ByVal value As Int32)
            If Me.GetIntegerValue("pr_AchtergrondAfbeeldingId") <> value Or Me.OverwriteMode Then
                Me.SetIntegerValue("pr_AchtergrondAfbeeldingId", value)
                Me.NotifyPropertyChanged("pr_AchtergrondAfbeeldingId")
            End If
        End Set
    End Property

    Public Property pr_Code() As String
        Get
            Return Me.GetStringValue("pr_Code")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(Me.GetStringValue("pr_Code"), value) Or Me.OverwriteMode Then
                Me.SetStringValue("pr_Code", value)
                Me.NotifyPropertyChanged("pr_Code")
            End If
        End Set
    End Property

    Public Property pr_Memo() As String
        Get
            Return Me.GetStringValue("pr_Memo")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(Me.GetStringValue("pr_Memo"), value) Or Me.OverwriteMode Then
                Me.SetStringValue("pr_Memo", value)
                Me.NotifyPropertyChanged("pr_Memo")
            End If
        End Set
    End Property

    Public Property TmsUpdate() As DateTime
        Get
            Return Me.GetDateTimeValue("TmsUpdate")
        End Get
        Set(ByVal value As DateTime)
            ' DateTime <> compares ticks and ignores Kind. A value with the same ticks but a
            ' different Kind (local versus UTC) is therefore not a change, and the stored Kind
            ' stays as it was unless OverwriteMode is on.
            If Me.GetDateTimeValue("TmsUpdate") <> value Or Me.OverwriteMode Then
                Me.SetDateTimeValue("TmsUpdate", value)
                Me.NotifyPropertyChanged("TmsUpdate")
            End If
        End Set
    End Property

    Public Property TmsCreate() As DateTime
        Get
            Return Me.GetDateTimeValue("TmsCreate")
        End Get
        Set(ByVal value As DateTime)
            If Me.GetDateTimeValue("TmsCreate") <> value Or Me.OverwriteMode Then
                Me.SetDateTimeValue("TmsCreate", value)
                Me.NotifyPropertyChanged("TmsCreate")
            End If
        End Set
    End Property

    Public Property Uid() As Int16
        Get
            Return Me.GetShortValue("Uid")
        End Get
        Set(ByVal value As Int16)
            If Me.GetShortValue("Uid") <> value Or Me.OverwriteMode Then
                Me.SetShortValue("Uid", value)
                Me.NotifyPropertyChanged("Uid")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Byte columns hold 0 to 255 and use the byte-typed accessors; assigning a larger or negative
    ''' Integer fails on conversion before this setter runs.
    ''' </summary>
    Public Property pr_SysteemLijst() As Byte
        Get
            Return Me.GetByteValue("pr_SysteemLijst")
        End Get
        Set(ByVal value As Byte)
            If Me.GetByteValue("pr_SysteemLijst") <> value Or Me.OverwriteMode Then
                Me.SetByteValue("pr_SysteemLijst", value)
                Me.NotifyPropertyChanged("pr_SysteemLijst")
            End If
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Builds a mapper without supplying a DataRow; which row, if any, backs it is left to the base
    ''' constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Wraps an existing DataRow, such as one from the table returned by
    ''' GetPrintReportsOpSoortLayout, so the properties read and write that row's columns.
    ''' </summary>
    Public Sub New(ByVal dr As System.Data.DataRow)
        MyBase.New(dr)
    End Sub

    ''' <summary>
    ''' Returns PrintReport rows whose pr_SoortLayout matches the given pattern, sorted by
    ''' pr_Omschrijving, as a plain DataTable. Callers pass each row to the DataRow constructor to
    ''' use the typed properties.
    ''' </summary>
    Public Shared Function GetPrintReportsOpSoortLayout(ByVal connectionString As String, ByVal soortLayout As String) As System.Data.DataTable
        ' soortLayout is the first argument and fills @p0. LIKE honours any wildcards the caller
        ' includes: "AB%" matches every layout type starting with AB, while a value with no % or _
        ' matches only equal values, as far as the column's collation decides equality.
        Dim c As ExtSqlCommand = ExtSqlCommand.CreateWithParams("SELECT * FROM PrintReport WHERE pr_SoortLayout LIKE @p0 ORDER BY pr_Omschrijving", soortLayout)
        c.ConnectionString = connectionString
        Return c.GetDataTable()
    End Function

End Class
#End Region
