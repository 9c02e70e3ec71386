Imports System.Xml.Serialization

Namespace VWE.TVI

    ''' <summary>
    ''' Rdw enums serialize by member name; Geen is the only member, so any other value in a
    ''' response fails deserialization.
    ''' </summary>
    <XmlType(Namespace:="http://www.xmlmode.nl/interdata/rdw")>
    Public Enum kentekenSignaalType
        Geen
    End Enum

    <XmlType(Namespace:="http://www.xmlmode.nl/interdata/rdw")>
    Public Enum voertuigsoortType
        Personenauto
    End Enum

    ''' <summary>
    ''' A to G serialize as the letters themselves, and the declared order gives A the value 0 and G
    ''' the value 6.
    ''' </summary>
    <XmlType(Namespace:="http://www.xmlmode.nl/interdata/rdw")>
    Public Enum zuinigheidslabel
        A
        B
        C
        D
        E
        F
        G
    End Enum

    ''' <summary>
    ''' Lives in the mrb namespace, unlike the rdw types here; having no members, it keeps none of
    ''' the element's child content.
    ''' </summary>
    <XmlType(Namespace:="http://www.xmlmode.nl/interdata/mrb")>
    Public Class provincieType
    End Class

    <XmlType(Namespace:="http://www.xmlmode.nl/interdata/rdw")>
    Public Class roetfilterType
    End Class

    ''' <summary>
    ''' Adds nothing to rdwInfoBaseType; it only gives the serializer a class for the V1 basic type
    ''' name.
    ''' </summary>
    <XmlType(Namespace:="http://www.xmlmode.nl/interdata/rdw")>
    Public Class rdwInfoBasicTypeV1
        Inherits rdwInfoBaseType
    End Class

    ''' <summary>
    ''' Anonymous types bind to inline element types of the schema; being empty, they record only
    ''' that the element was present.
    ''' </summary>
    <XmlType(AnonymousType:=True, Namespace:="http://www.xmlmode.nl/interdata/rdw")>
    Public Class rdwInfoBaseTypeMerk
    End Class

    <XmlType(AnonymousType:=True, Namespace:="http://www.xmlmode.nl/interdata/rdw")>
    Public Class rdwInfoBaseTypeKleur1
    End Class

    <XmlType(AnonymousType:=True, Namespace:="http://www.xmlmode.nl/interdata/rdw")>
    Public Class rdwInfoBaseTypeKleur2
    End Class

    <XmlType(AnonymousType:=True, Namespace:="http://www.xmlmode.nl/interdata/rdw")>
    Public Class rdwInfoBaseTypeBrandstof1
    End Class

    <XmlType(AnonymousType:=True, Namespace:="http://www.xmlmode.nl/interdata/rdw")>
    Public Class rdwInfoBaseTypeBrandstof2
    End Class

    <XmlType(AnonymousType:=True, Namespace:="http://www.xmlmode.nl/interdata/rdw")>
    Public Class rdwInfoAdvancedTypeV1Inrichting
    End Class

    <XmlType(AnonymousType:=True, Namespace:="http://www.xmlmode.nl/interdata/rdw")>
    Public Class rdwInfoAdvancedTypeV1VoertuigClassificatie
    End Class

End Namespace
