' Teller value sent as the teller argument of the OREH opvoeren request. It holds a nullable stand
' plus eenheid and statuscode strings, each written as a nillable SOAP-encoded element with no
' validation.
Imports System.Xml.Serialization

Namespace A2SP.OREH

#Region "Cls_Backend_DataTypes_Rdw_Teller"
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Xml.Serialization.SoapTypeAttribute([Namespace]:="https://rdwapi.cartalk.nl/Oreh")> _
Public Class Cls_Backend_DataTypes_Rdw_Teller

        ''' <summary>
        ''' Nullable so that "no stand" goes out as nil rather than as 0. With a plain Integer the
        ''' two cases would be indistinguishable on the wire.
        ''' </summary>
        Private standField As System.Nullable(Of Integer)

        Private eenheidField As String

        Private statuscodeField As String

        ''' <summary>
        ''' IsNullable true makes the serializer emit a nil element for Nothing instead of leaving
        ''' the element out. eenheid and statuscode follow the same rule.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property stand() As System.Nullable(Of Integer)
            Get
                Return Me.standField
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me.standField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property eenheid() As String
            Get
                Return Me.eenheidField
            End Get
            Set(ByVal value As String)
                Me.eenheidField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>
        Public Property statuscode() As String
            Get
                Return Me.statuscodeField
            End Get
            Set(ByVal value As String)
                Me.statuscodeField = value
            End Set
        End Property
End Class
#End Region

End Namespace
