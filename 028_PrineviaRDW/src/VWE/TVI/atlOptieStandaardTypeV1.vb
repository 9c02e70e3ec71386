' Holds the optiesstandaard record for XmlSerializer in the atl namespace: a kenteken, an atlCode
' and a list of options built from the shared ArrayOfOptieOptie class. It matches the fabriek
' record field for field, under its own type name.
Option Strict On

Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace VWE.TVI
<Serializable(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1009"), _
XmlType(Namespace:="http://www.xmlmode.nl/interdata/atl"), _
DesignerCategory("code"), _
DebuggerStepThrough()> _
Public Class atlOptieStandaardTypeV1

    Private kentekenField As String

    Private atlCodeField As Integer

    Private optiesField() As ArrayOfOptieOptie

    Public Property kenteken() As String
        Get
            Return Me.kentekenField
        End Get
        Set
            Me.kentekenField = value
        End Set
    End Property

    Public Property atlCode() As Integer
        Get
            Return Me.atlCodeField
        End Get
        Set
            Me.atlCodeField = value
        End Set
    End Property

    ''' <summary>
    ''' Options are written as optie items inside an opties wrapper, and Nothing entries are
    ''' skipped.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("optie", IsNullable:=False)> _
    Public Property opties() As ArrayOfOptieOptie()
        Get
            Return Me.optiesField
        End Get
        Set
            Me.optiesField = value
        End Set
    End Property
End Class
End Namespace
