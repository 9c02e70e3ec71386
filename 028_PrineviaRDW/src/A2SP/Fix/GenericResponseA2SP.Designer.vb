Namespace A2SP.Fix
    
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true)>  _
    Partial Public Class returnArrayGegevensItem
        
        Private keyField As String
        
        Private valueField As String
        
        Public Property key() As String
            Get
                Return Me.keyField
            End Get
            Set
                Me.keyField = value
            End Set
        End Property
        
        Public Property value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true)>  _
    Partial Public Class returnArrayGegevens
        
        Private itemField()() As returnArrayGegevensItem
        
        Private arrayTypeField As String
        
        <System.Xml.Serialization.XmlArrayItemAttribute("item", GetType(returnArrayGegevensItem()), IsNullable:=false)>  _
        Public Property item() As returnArrayGegevensItem()()
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://schemas.xmlsoap.org/soap/encoding/")>  _
        Public Property arrayType() As String
            Get
                Return Me.arrayTypeField
            End Get
            Set
                Me.arrayTypeField = value
            End Set
        End Property
    End Class
    
End Namespace
