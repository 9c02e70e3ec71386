' Declares the shared rdw vehicle record that XmlSerializer maps in the rdw namespace. It holds
' identification, classification, fuel, colour, capacity, date and mass fields. The XmlInclude
' entries register rdwInfoBasicTypeV1 and rdwInfoAdvancedTypeV1, so a property typed as this base
' can hold either subclass. In that case the serializer writes an xsi:type naming the actual class
' and reads it back as that class. Subclass members follow these, so the base elements come first
' in the output. Most members are Nullable or marked IsNullable, letting a value be sent as nil
' instead of a default.
Option Strict On

Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace VWE.TVI
<Serializable(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
XmlType(Namespace:="http://www.xmlmode.nl/interdata/rdw"), _
DesignerCategory("code"), _
DebuggerStepThrough(), _
XmlInclude(GetType(rdwInfoBasicTypeV1)), XmlInclude(GetType(rdwInfoAdvancedTypeV1))> _
Public Class rdwInfoBaseType

    ''' <summary>
    ''' kenteken carries no IsNullable, so Nothing leaves the element out instead of writing nil.
    ''' </summary>
    Private kentekenField As String
    ''' <summary>
    ''' A plain Boolean is always written, and an absent element reads back as False. A missing
    ''' value therefore cannot be told apart from a real False.
    ''' </summary>
    Private isMeldCodeCorrectField As Boolean
    ''' <summary>
    ''' Nullable(Of T) needs a value type, so kentekenSignaalType is a structure or enum. No value
    ''' is written as an xsi:nil element.
    ''' </summary>
    Private kentekenSignaalField As Nullable(Of kentekenSignaalType)
    Private merkField As rdwInfoBaseTypeMerk
    Private handelsbenamingField As String
    Private voertuigsoortField As Nullable(Of voertuigsoortType)
    Private brandstof1Field As rdwInfoBaseTypeBrandstof1
    Private brandstof2Field As rdwInfoBaseTypeBrandstof2
    Private kleur1Field As rdwInfoBaseTypeKleur1
    Private kleur2Field As rdwInfoBaseTypeKleur2
    ''' <summary>
    ''' UInt16 holds 0 through 65535; a negative or larger count in the XML makes deserialization
    ''' fail.
    ''' </summary>
    Private aantalZitplaatsenField As Nullable(Of UInt16)
    Private aantalStaanplaatsenField As Nullable(Of UInt16)
    ''' <summary>
    ''' Each of the four date fields is a Nullable(Of Date), so a missing date stays distinct from
    ''' any real day.
    ''' </summary>
    Private datumEersteToelatingInternationaalField As Nullable(Of Date)
    Private datumEersteToelatingNationaalField As Nullable(Of Date)
    Private datumAansprakelijkheidField As Nullable(Of Date)
    Private datumVervalApkField As Nullable(Of Date)
    ''' <summary>
    ''' Counts, volume and masses use UInteger, which holds only whole non-negative numbers;
    ''' fractions or negatives in the XML are rejected when reading.
    ''' </summary>
    Private aantalCilindersField As Nullable(Of UInteger)
    Private cilinderinhoudField As Nullable(Of UInteger)
    Private massaLeegVoertuigField As Nullable(Of UInteger)
    Private laadvermogenField As Nullable(Of UInteger)
    Private maximumMassaField As Nullable(Of UInteger)
    ''' <summary>
    ''' massaRijklaar is stored apart from massaLeegVoertuig, and neither is derived from the other
    ''' here.
    ''' </summary>
    Private massaRijklaarField As Nullable(Of UInteger)
    Private maximumMassaOngeremdField As Nullable(Of UInteger)
    Private maximumMassaGeremdField As Nullable(Of UInteger)
    Private maximumMassaOpleggerGeremdField As Nullable(Of UInteger)
    Private maximumMassaAutonoomGeremdField As Nullable(Of UInteger)
    Private maximumMassaMiddenasGeremdField As Nullable(Of UInteger)

    ''' <summary>
    ''' The rdw record keeps its own kenteken, separate from the kenteken on the atl records;
    ''' nothing here keeps the two in step.
    ''' </summary>
    Public Property kenteken() As String
        Get
            Return Me.kentekenField
        End Get
        Set
            Me.kentekenField = value
        End Set
    End Property

    ''' <summary>
    ''' Not nillable, so this element appears in every output, False included.
    ''' </summary>
    Public Property isMeldCodeCorrect() As Boolean
        Get
            Return Me.isMeldCodeCorrectField
        End Get
        Set
            Me.isMeldCodeCorrectField = value
        End Set
    End Property

    ''' <summary>
    ''' IsNullable True turns an empty Nullable into an element with xsi:nil, and a nil element back
    ''' into an empty Nullable.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property kentekenSignaal() As Nullable(Of kentekenSignaalType)
        Get
            Return Me.kentekenSignaalField
        End Get
        Set
            Me.kentekenSignaalField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property merk() As rdwInfoBaseTypeMerk
        Get
            Return Me.merkField
        End Get
        Set
            Me.merkField = value
        End Set
    End Property

    ''' <summary>
    ''' A String needs no Nullable wrapper: Nothing goes out as xsi:nil, and a nil element comes
    ''' back as Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property handelsbenaming() As String
        Get
            Return Me.handelsbenamingField
        End Get
        Set
            Me.handelsbenamingField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property voertuigsoort() As Nullable(Of voertuigsoortType)
        Get
            Return Me.voertuigsoortField
        End Get
        Set
            Me.voertuigsoortField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property brandstof1() As rdwInfoBaseTypeBrandstof1
        Get
            Return Me.brandstof1Field
        End Get
        Set
            Me.brandstof1Field = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property brandstof2() As rdwInfoBaseTypeBrandstof2
        Get
            Return Me.brandstof2Field
        End Get
        Set
            Me.brandstof2Field = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property kleur1() As rdwInfoBaseTypeKleur1
        Get
            Return Me.kleur1Field
        End Get
        Set
            Me.kleur1Field = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property kleur2() As rdwInfoBaseTypeKleur2
        Get
            Return Me.kleur2Field
        End Get
        Set
            Me.kleur2Field = value
        End Set
    End Property

    ''' <summary>
    ''' Reading .Value on an empty Nullable throws, so check HasValue before using a seat count.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property aantalZitplaatsen() As Nullable(Of UInt16)
        Get
            Return Me.aantalZitplaatsenField
        End Get
        Set
            Me.aantalZitplaatsenField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property aantalStaanplaatsen() As Nullable(Of UInt16)
        Get
            Return Me.aantalStaanplaatsenField
        End Get
        Set
            Me.aantalStaanplaatsenField = value
        End Set
    End Property

    ''' <summary>
    ''' DataType date writes only the calendar day as yyyy-MM-dd, so any time part is dropped. For
    ''' example, a value at 14:30 comes back as midnight of the same day.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date", IsNullable:=True)> _
    Public Property datumEersteToelatingInternationaal() As Nullable(Of Date)
        Get
            Return Me.datumEersteToelatingInternationaalField
        End Get
        Set
            Me.datumEersteToelatingInternationaalField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(DataType:="date", IsNullable:=True)> _
    Public Property datumEersteToelatingNationaal() As Nullable(Of Date)
        Get
            Return Me.datumEersteToelatingNationaalField
        End Get
        Set
            Me.datumEersteToelatingNationaalField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(DataType:="date", IsNullable:=True)> _
    Public Property datumAansprakelijkheid() As Nullable(Of Date)
        Get
            Return Me.datumAansprakelijkheidField
        End Get
        Set
            Me.datumAansprakelijkheidField = value
        End Set
    End Property

    ''' <summary>
    ''' In VB, comparing an empty Nullable(Of Date) with a day yields Nothing, which an If treats as
    ''' False. Test HasValue first when that difference matters.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date", IsNullable:=True)> _
    Public Property datumVervalApk() As Nullable(Of Date)
        Get
            Return Me.datumVervalApkField
        End Get
        Set
            Me.datumVervalApkField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property aantalCilinders() As Nullable(Of UInteger)
        Get
            Return Me.aantalCilindersField
        End Get
        Set
            Me.aantalCilindersField = value
        End Set
    End Property

    ''' <summary>
    ''' cilinderinhoud is a whole number, so a value such as 1598.5 in the XML fails to parse rather
    ''' than being rounded.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property cilinderinhoud() As Nullable(Of UInteger)
        Get
            Return Me.cilinderinhoudField
        End Get
        Set
            Me.cilinderinhoudField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property massaLeegVoertuig() As Nullable(Of UInteger)
        Get
            Return Me.massaLeegVoertuigField
        End Get
        Set
            Me.massaLeegVoertuigField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property laadvermogen() As Nullable(Of UInteger)
        Get
            Return Me.laadvermogenField
        End Get
        Set
            Me.laadvermogenField = value
        End Set
    End Property

    ''' <summary>
    ''' Each mass member is stored on its own, and no check here ties one to another.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property maximumMassa() As Nullable(Of UInteger)
        Get
            Return Me.maximumMassaField
        End Get
        Set
            Me.maximumMassaField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property massaRijklaar() As Nullable(Of UInteger)
        Get
            Return Me.massaRijklaarField
        End Get
        Set
            Me.massaRijklaarField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property maximumMassaOngeremd() As Nullable(Of UInteger)
        Get
            Return Me.maximumMassaOngeremdField
        End Get
        Set
            Me.maximumMassaOngeremdField = value
        End Set
    End Property

    ''' <summary>
    ''' The geremd and ongeremd maxima are separate Nullable values, so one can be set while the
    ''' other is nil.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property maximumMassaGeremd() As Nullable(Of UInteger)
        Get
            Return Me.maximumMassaGeremdField
        End Get
        Set
            Me.maximumMassaGeremdField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property maximumMassaOpleggerGeremd() As Nullable(Of UInteger)
        Get
            Return Me.maximumMassaOpleggerGeremdField
        End Get
        Set
            Me.maximumMassaOpleggerGeremdField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property maximumMassaAutonoomGeremd() As Nullable(Of UInteger)
        Get
            Return Me.maximumMassaAutonoomGeremdField
        End Get
        Set
            Me.maximumMassaAutonoomGeremdField = value
        End Set
    End Property

    ''' <summary>
    ''' The last declared member, so maximumMassaMiddenasGeremd is the final base element, and any
    ''' subclass elements follow it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
    Public Property maximumMassaMiddenasGeremd() As Nullable(Of UInteger)
        Get
            Return Me.maximumMassaMiddenasGeremdField
        End Get
        Set
            Me.maximumMassaMiddenasGeremdField = value
        End Set
    End Property
End Class

End Namespace
