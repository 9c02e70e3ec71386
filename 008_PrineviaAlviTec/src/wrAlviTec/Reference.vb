' Defines the XML-serializable data types exchanged with a web service for tenders, work orders,
' labour lines, part lines, customers, companies and users, plus the event-argument types that
' deliver the results of its asynchronous calls. Each data class keeps private fields behind plain
' get/set properties, and the XmlSerializer maps every public property to an element of the same
' name in the namespace set by the class's XmlType attribute. Tender and WorkOrder each aggregate
' arrays of labour and part lines; the members those lines share live in two abstract bases that
' list their subclasses with XmlInclude. Each completed-event-args class keeps the raw results
' array and exposes element 0 as a typed Result, but first rethrows any stored error or
' cancellation. Option Strict Off allows implicit narrowing conversions and late binding
' throughout, so a type mismatch introduced by an edit shows up at run time rather than at compile
' time.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wrAlviTec
    
    ''' <summary>
    ''' Quote record: header data about a vehicle and customer plus arrays of labour and part lines.
    ''' Serializable lets runtime formatters copy the object, and DebuggerStepThrough makes the
    ''' debugger step over its accessors. XmlType puts the elements in the service's namespace;
    ''' incoming elements from any other namespace are treated as unknown and skipped, which leaves
    ''' the matching fields at their defaults.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.nohausystems.com/")>  _
    Public Class Tender
        
        ''' <summary>
        ''' Written as a wrapper element named after the property, with one child per TenderLabour.
        ''' When the array is Nothing the element is omitted, and when the element is absent on
        ''' input the field stays Nothing, so callers must check before iterating or reading Length.
        ''' </summary>
        Private listLaboursField() As TenderLabour
        
        ''' <summary>
        ''' Follows the same array rules as the labour lines: the field can be Nothing after
        ''' deserialization, and an empty wrapper element gives an empty array rather than Nothing.
        ''' </summary>
        Private listPartsField() As TenderPart
        
        ''' <summary>
        ''' Nested as a full child element. No IsNullable attribute is set, so Nothing leaves the
        ''' element out of the XML entirely instead of writing it as nil.
        ''' </summary>
        Private customerField As Customer
        
        ''' <summary>
        ''' Plain Integer key. If the element is missing on input the field stays 0, so a zero UID
        ''' cannot be told apart from one that was never sent.
        ''' </summary>
        Private uIDField As Integer
        
        Private licencePlateField As String
        
        Private carBrandCodeField As String
        
        Private carTypeCodeField As System.Nullable(Of Integer)
        
        Private mileageField As System.Nullable(Of Integer)
        
        Private chassisNumberField As String
        
        ''' <summary>
        ''' Not nullable, so a tender whose date was never set still sends Date.MinValue rather than
        ''' omitting the element; dateModified below can be Nothing instead.
        ''' </summary>
        Private dateCreatedField As Date
        
        Private dateModifiedField As System.Nullable(Of Date)
        
        Private descriptionField As String
        
        Private remarksField As String
        
        Private internalReferenceField As String
        
        ''' <summary>
        ''' Both status numbers are plain integers with no lookup or range check in this class;
        ''' StatusCode carries a statusCodeTypeID of the same type, but no code here resolves either
        ''' value to an object.
        ''' </summary>
        Private statusCodeIDField As Integer
        
        Private statusCodeTypeIDField As Integer
        
        Public Property ListLabours() As TenderLabour()
            Get
                Return Me.listLaboursField
            End Get
            Set
                Me.listLaboursField = value
            End Set
        End Property
        
        Public Property ListParts() As TenderPart()
            Get
                Return Me.listPartsField
            End Get
            Set
                Me.listPartsField = value
            End Set
        End Property
        
        Public Property Customer() As Customer
            Get
                Return Me.customerField
            End Get
            Set
                Me.customerField = value
            End Set
        End Property
        
        Public Property UID() As Integer
            Get
                Return Me.uIDField
            End Get
            Set
                Me.uIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Property names also serve as XML element names, including their lower-case first
        ''' letters. Renaming licencePlate or any sibling property changes the wire format, and the
        ''' serializer would then stop filling the field from the service's replies.
        ''' </summary>
        Public Property licencePlate() As String
            Get
                Return Me.licencePlateField
            End Get
            Set
                Me.licencePlateField = value
            End Set
        End Property
        
        Public Property carBrandCode() As String
            Get
                Return Me.carBrandCodeField
            End Get
            Set
                Me.carBrandCodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' With IsNullable true, Nothing is written as an empty element marked xsi:nil instead of
        ''' being omitted. For example, carTypeCode = 42 writes a carTypeCode element containing 42,
        ''' while Nothing writes the element with xsi:nil="true"; both absent and nil elements read
        ''' back as Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property carTypeCode() As System.Nullable(Of Integer)
            Get
                Return Me.carTypeCodeField
            End Get
            Set
                Me.carTypeCodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Uses the same nil rule as carTypeCode. A mileage of 120000 is written as that number,
        ''' and an unknown mileage travels as nil rather than as 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property mileage() As System.Nullable(Of Integer)
            Get
                Return Me.mileageField
            End Get
            Set
                Me.mileageField = value
            End Set
        End Property
        
        Public Property chassisNumber() As String
            Get
                Return Me.chassisNumberField
            End Get
            Set
                Me.chassisNumberField = value
            End Set
        End Property
        
        Public Property dateCreated() As Date
            Get
                Return Me.dateCreatedField
            End Get
            Set
                Me.dateCreatedField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A tender that was never modified can carry Nothing here. It arrives as nil and
        ''' deserializes back to Nothing, never to Date.MinValue as the non-nullable dateCreated
        ''' would.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property dateModified() As System.Nullable(Of Date)
            Get
                Return Me.dateModifiedField
            End Get
            Set
                Me.dateModifiedField = value
            End Set
        End Property
        
        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        Public Property remarks() As String
            Get
                Return Me.remarksField
            End Get
            Set
                Me.remarksField = value
            End Set
        End Property
        
        Public Property internalReference() As String
            Get
                Return Me.internalReferenceField
            End Get
            Set
                Me.internalReferenceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike the other header fields this property name starts lower-case but ends in "ID";
        ''' the element name keeps exactly this casing.
        ''' </summary>
        Public Property statusCodeID() As Integer
            Get
                Return Me.statusCodeIDField
            End Get
            Set
                Me.statusCodeIDField = value
            End Set
        End Property
        
        Public Property statusCodeTypeID() As Integer
            Get
                Return Me.statusCodeTypeIDField
            End Get
            Set
                Me.statusCodeTypeIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Labour line belonging to a tender. Its XML carries the BaseLabour elements first, followed
    ''' by TenderID, JobId and LabourRate, because the serializer writes base-class members before
    ''' derived ones.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.nohausystems.com/")>  _
    Public Class TenderLabour
        Inherits BaseLabour
        
        ''' <summary>
        ''' Refers to the owning tender by number. No code here copies the enclosing Tender's UID
        ''' into this field, so whoever builds the lines sets it.
        ''' </summary>
        Private tenderIDField As Integer
        
        Private jobIdField As Integer
        
        ''' <summary>
        ''' Decimal keeps exact base-ten values, so 47.50 stays 47.50 with no binary rounding. The
        ''' field is not nullable, so an absent element leaves 0.
        ''' </summary>
        Private labourRateField As Decimal
        
        Public Property TenderID() As Integer
            Get
                Return Me.tenderIDField
            End Get
            Set
                Me.tenderIDField = value
            End Set
        End Property
        
        Public Property JobId() As Integer
            Get
                Return Me.jobIdField
            End Get
            Set
                Me.jobIdField = value
            End Set
        End Property
        
        Public Property LabourRate() As Decimal
            Get
                Return Me.labourRateField
            End Get
            Set
                Me.labourRateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Abstract holder for the members shared by tender and work-order labour lines. The two
    ''' XmlInclude attributes register the subclasses, so a value typed as BaseLabour can be written
    ''' and read with an xsi:type naming the concrete class. A further subclass would need its own
    ''' XmlInclude, or the serializer throws when it meets an instance of it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(WorkOrderLabour)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TenderLabour)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.nohausystems.com/")>  _
    Public MustInherit Class BaseLabour
        
        Private uIDField As Integer
        
        Private timeUnitsField As Integer
        
        ''' <summary>
        ''' The only nullable Integer on labour lines. timeUnits beside it is a plain Integer that
        ''' defaults to 0.
        ''' </summary>
        Private skillLevelField As System.Nullable(Of Integer)
        
        Private descriptionField As String
        
        Private remarksField As String
        
        ''' <summary>
        ''' Nullable here, while BasePart.Price is a plain Decimal. A labour line can therefore send
        ''' no price at all, whereas a part line always sends a number, which is 0 when unset.
        ''' </summary>
        Private priceField As System.Nullable(Of Decimal)
        
        Private statusCodeIDField As Integer
        
        Private internalReferenceField As String
        
        Public Property UID() As Integer
            Get
                Return Me.uIDField
            End Get
            Set
                Me.uIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' An integer count whose unit is not defined in these types; nothing here converts it or
        ''' multiplies it by LabourRate.
        ''' </summary>
        Public Property timeUnits() As Integer
            Get
                Return Me.timeUnitsField
            End Get
            Set
                Me.timeUnitsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing is sent as nil, and an absent or nil element reads back as Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property skillLevel() As System.Nullable(Of Integer)
            Get
                Return Me.skillLevelField
            End Get
            Set
                Me.skillLevelField = value
            End Set
        End Property
        
        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        Public Property remarks() As String
            Get
                Return Me.remarksField
            End Get
            Set
                Me.remarksField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Uses the same nil rule as skillLevel. For example, price = 85.00 writes that value, and
        ''' Nothing writes a nil element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property price() As System.Nullable(Of Decimal)
            Get
                Return Me.priceField
            End Get
            Set
                Me.priceField = value
            End Set
        End Property
        
        Public Property statusCodeID() As Integer
            Get
                Return Me.statusCodeIDField
            End Get
            Set
                Me.statusCodeIDField = value
            End Set
        End Property
        
        Public Property internalReference() As String
            Get
                Return Me.internalReferenceField
            End Get
            Set
                Me.internalReferenceField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Lookup pair of a numeric key and a type text, with no behaviour beyond storing them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.nohausystems.com/")>  _
    Public Class StatusCodeType
        
        Private uIDField As Integer
        
        Private typeField As String
        
        Public Property UID() As Integer
            Get
                Return Me.uIDField
            End Get
            Set
                Me.uIDField = value
            End Set
        End Property
        
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Status entry holding a key, a type number and a name; no code here resolves statusCodeTypeID
    ''' to a StatusCodeType instance.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.nohausystems.com/")>  _
    Public Class StatusCode
        
        Private uIDField As Integer
        
        Private statusCodeTypeIDField As Integer
        
        Private nameField As String
        
        Public Property UID() As Integer
            Get
                Return Me.uIDField
            End Get
            Set
                Me.uIDField = value
            End Set
        End Property
        
        Public Property statusCodeTypeID() As Integer
            Get
                Return Me.statusCodeTypeIDField
            End Get
            Set
                Me.statusCodeTypeIDField = value
            End Set
        End Property
        
        Public Property name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Company details with nested CompanyType and Country objects rather than plain strings. Each
    ''' nested object is written as a child element carrying its own UID and name, and is omitted
    ''' when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.nohausystems.com/")>  _
    Public Class Company
        
        ''' <summary>
        ''' Reference to a CompanyType object; only that object's two fields travel, and nothing
        ''' here checks its UID against any list.
        ''' </summary>
        Private companyTypeField As CompanyType
        
        Private countryField As Country
        
        Private uIDField As Integer
        
        Private nameField As String
        
        Private streetField As String
        
        Private houseNumberField As String
        
        Private zipcodeField As String
        
        Private cityField As String
        
        Private phoneNumberField As String
        
        Private emailAddressField As String
        
        Private websiteField As String
        
        Public Property CompanyType() As CompanyType
            Get
                Return Me.companyTypeField
            End Get
            Set
                Me.companyTypeField = value
            End Set
        End Property
        
        Public Property Country() As Country
            Get
                Return Me.countryField
            End Get
            Set
                Me.countryField = value
            End Set
        End Property
        
        Public Property UID() As Integer
            Get
                Return Me.uIDField
            End Get
            Set
                Me.uIDField = value
            End Set
        End Property
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property Street() As String
            Get
                Return Me.streetField
            End Get
            Set
                Me.streetField = value
            End Set
        End Property
        
        Public Property HouseNumber() As String
            Get
                Return Me.houseNumberField
            End Get
            Set
                Me.houseNumberField = value
            End Set
        End Property
        
        Public Property Zipcode() As String
            Get
                Return Me.zipcodeField
            End Get
            Set
                Me.zipcodeField = value
            End Set
        End Property
        
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        Public Property PhoneNumber() As String
            Get
                Return Me.phoneNumberField
            End Get
            Set
                Me.phoneNumberField = value
            End Set
        End Property
        
        Public Property EmailAddress() As String
            Get
                Return Me.emailAddressField
            End Get
            Set
                Me.emailAddressField = value
            End Set
        End Property
        
        Public Property Website() As String
            Get
                Return Me.websiteField
            End Get
            Set
                Me.websiteField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Name and key pair referenced from Company; both members are plain values with no validation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.nohausystems.com/")>  _
    Public Class CompanyType
        
        Private typeNameField As String
        
        Private uIDField As Integer
        
        Public Property TypeName() As String
            Get
                Return Me.typeNameField
            End Get
            Set
                Me.typeNameField = value
            End Set
        End Property
        
        Public Property UID() As Integer
            Get
                Return Me.uIDField
            End Get
            Set
                Me.uIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Country object used only by Company. Customer stores its country as free text, so moving
    ''' data between the two needs a lookup outside these types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.nohausystems.com/")>  _
    Public Class Country
        
        Private nameField As String
        
        Private uIDField As Integer
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property UID() As Integer
            Get
                Return Me.uIDField
            End Get
            Set
                Me.uIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs a status byte and a date with a work order number and its own key; several detail
    ''' objects can point to the same WorkOrderID, since nothing here enforces uniqueness.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.nohausystems.com/")>  _
    Public Class WorkOrderDetail
        
        Private uIDField As Integer
        
        Private workOrderIDField As Integer
        
        ''' <summary>
        ''' Byte limits the status to 0 through 255. With Option Strict Off, assigning a larger
        ''' Integer compiles, but a value such as 300 throws OverflowException at run time.
        ''' </summary>
        Private workOrderStatusField As Byte
        
        ''' <summary>
        ''' Not nullable, so an unset date is sent as Date.MinValue.
        ''' </summary>
        Private workOrderStatusDateField As Date
        
        Public Property UID() As Integer
            Get
                Return Me.uIDField
            End Get
            Set
                Me.uIDField = value
            End Set
        End Property
        
        Public Property WorkOrderID() As Integer
            Get
                Return Me.workOrderIDField
            End Get
            Set
                Me.workOrderIDField = value
            End Set
        End Property
        
        Public Property WorkOrderStatus() As Byte
            Get
                Return Me.workOrderStatusField
            End Get
            Set
                Me.workOrderStatusField = value
            End Set
        End Property
        
        Public Property WorkOrderStatusDate() As Date
            Get
                Return Me.workOrderStatusDateField
            End Get
            Set
                Me.workOrderStatusDateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Mirrors Tender field for field, but uses WorkOrderLabour and WorkOrderPart lines and adds a
    ''' nullable tenderID and a nullable WorkOrderStatus.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.nohausystems.com/")>  _
    Public Class WorkOrder
        
        Private listLaboursField() As WorkOrderLabour
        
        Private listPartsField() As WorkOrderPart
        
        Private customerField As Customer
        
        Private uIDField As Integer
        
        Private tenderIDField As System.Nullable(Of Integer)
        
        Private licencePlateField As String
        
        Private carBrandCodeField As String
        
        Private carTypeCodeField As System.Nullable(Of Integer)
        
        Private mileageField As System.Nullable(Of Integer)
        
        Private chassisNumberField As String
        
        Private dateCreatedField As Date
        
        Private dateModifiedField As System.Nullable(Of Date)
        
        Private descriptionField As String
        
        Private remarksField As String
        
        Private internalReferenceField As String
        
        ''' <summary>
        ''' Nullable Byte, unlike WorkOrderDetail's plain Byte. Copying it into a detail has to
        ''' handle Nothing; GetValueOrDefault, for example, yields 0.
        ''' </summary>
        Private workOrderStatusField As System.Nullable(Of Byte)
        
        Private statusCodeIDField As Integer
        
        Private statusCodeTypeIDField As Integer
        
        Public Property ListLabours() As WorkOrderLabour()
            Get
                Return Me.listLaboursField
            End Get
            Set
                Me.listLaboursField = value
            End Set
        End Property
        
        Public Property ListParts() As WorkOrderPart()
            Get
                Return Me.listPartsField
            End Get
            Set
                Me.listPartsField = value
            End Set
        End Property
        
        Public Property Customer() As Customer
            Get
                Return Me.customerField
            End Get
            Set
                Me.customerField = value
            End Set
        End Property
        
        Public Property UID() As Integer
            Get
                Return Me.uIDField
            End Get
            Set
                Me.uIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A work order without a tender still sends this element, as nil. On input, both a missing
        ''' element and a nil element give Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property tenderID() As System.Nullable(Of Integer)
            Get
                Return Me.tenderIDField
            End Get
            Set
                Me.tenderIDField = value
            End Set
        End Property
        
        Public Property licencePlate() As String
            Get
                Return Me.licencePlateField
            End Get
            Set
                Me.licencePlateField = value
            End Set
        End Property
        
        Public Property carBrandCode() As String
            Get
                Return Me.carBrandCodeField
            End Get
            Set
                Me.carBrandCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property carTypeCode() As System.Nullable(Of Integer)
            Get
                Return Me.carTypeCodeField
            End Get
            Set
                Me.carTypeCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property mileage() As System.Nullable(Of Integer)
            Get
                Return Me.mileageField
            End Get
            Set
                Me.mileageField = value
            End Set
        End Property
        
        Public Property chassisNumber() As String
            Get
                Return Me.chassisNumberField
            End Get
            Set
                Me.chassisNumberField = value
            End Set
        End Property
        
        Public Property dateCreated() As Date
            Get
                Return Me.dateCreatedField
            End Get
            Set
                Me.dateCreatedField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property dateModified() As System.Nullable(Of Date)
            Get
                Return Me.dateModifiedField
            End Get
            Set
                Me.dateModifiedField = value
            End Set
        End Property
        
        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        Public Property remarks() As String
            Get
                Return Me.remarksField
            End Get
            Set
                Me.remarksField = value
            End Set
        End Property
        
        Public Property internalReference() As String
            Get
                Return Me.internalReferenceField
            End Get
            Set
                Me.internalReferenceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Pascal-cased, unlike most of this class's lower-case header properties, and the element
        ''' name on the wire follows that casing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property WorkOrderStatus() As System.Nullable(Of Byte)
            Get
                Return Me.workOrderStatusField
            End Get
            Set
                Me.workOrderStatusField = value
            End Set
        End Property
        
        Public Property statusCodeID() As Integer
            Get
                Return Me.statusCodeIDField
            End Get
            Set
                Me.statusCodeIDField = value
            End Set
        End Property
        
        Public Property statusCodeTypeID() As Integer
            Get
                Return Me.statusCodeTypeIDField
            End Get
            Set
                Me.statusCodeTypeIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as TenderLabour except that the parent key is WorkOrderID. The two classes share
    ''' nothing beyond BaseLabour, so a field added to one does not appear in the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.nohausystems.com/")>  _
    Public Class WorkOrderLabour
        Inherits BaseLabour
        
        ''' <summary>
        ''' Refers to the owning work order by number. It is not filled from WorkOrder.UID by any
        ''' code here.
        ''' </summary>
        Private workOrderIDField As Integer
        
        Private jobIdField As Integer
        
        Private labourRateField As Decimal
        
        Public Property WorkOrderID() As Integer
            Get
                Return Me.workOrderIDField
            End Get
            Set
                Me.workOrderIDField = value
            End Set
        End Property
        
        Public Property JobId() As Integer
            Get
                Return Me.jobIdField
            End Get
            Set
                Me.jobIdField = value
            End Set
        End Property
        
        Public Property LabourRate() As Decimal
            Get
                Return Me.labourRateField
            End Get
            Set
                Me.labourRateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Part line belonging to a work order; it adds only the parent key to the BasePart members,
    ''' which are serialized first.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.nohausystems.com/")>  _
    Public Class WorkOrderPart
        Inherits BasePart
        
        Private workOrderIDField As Integer
        
        Public Property WorkOrderID() As Integer
            Get
                Return Me.workOrderIDField
            End Get
            Set
                Me.workOrderIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Abstract part line shared by tender and work-order parts. As with BaseLabour, the XmlInclude
    ''' attributes let arrays typed by the base carry either subclass through xsi:type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(WorkOrderPart)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TenderPart)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.nohausystems.com/")>  _
    Public MustInherit Class BasePart
        
        Private uIDField As Integer
        
        Private articleNumberField As String
        
        Private articleGroupField As String
        
        ''' <summary>
        ''' Amount and IArt below can be Nothing and travel as nil; Price cannot.
        ''' </summary>
        Private amountField As System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' Nullable Long, sent as nil when Nothing and read back as Nothing when absent.
        ''' </summary>
        Private iArtField As System.Nullable(Of Long)
        
        Private priceField As Decimal
        
        Private descriptionField As String
        
        Private remarkField As String
        
        Private brandField As String
        
        Private statusCodeIDField As Integer
        
        Private internalReferenceField As String
        
        Public Property UID() As Integer
            Get
                Return Me.uIDField
            End Get
            Set
                Me.uIDField = value
            End Set
        End Property
        
        Public Property ArticleNumber() As String
            Get
                Return Me.articleNumberField
            End Get
            Set
                Me.articleNumberField = value
            End Set
        End Property
        
        Public Property ArticleGroup() As String
            Get
                Return Me.articleGroupField
            End Get
            Set
                Me.articleGroupField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Amount() As System.Nullable(Of Decimal)
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property IArt() As System.Nullable(Of Long)
            Get
                Return Me.iArtField
            End Get
            Set
                Me.iArtField = value
            End Set
        End Property
        
        ''' <summary>
        ''' No member here multiplies Price by Amount. A caller doing so has to allow for Nothing:
        ''' VB lifted arithmetic gives 2.5 × 10.00 = 25.00, but Nothing × 10.00 = Nothing.
        ''' </summary>
        Public Property Price() As Decimal
            Get
                Return Me.priceField
            End Get
            Set
                Me.priceField = value
            End Set
        End Property
        
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Parts use the singular Remark, while labour lines and headers use remarks, so the
        ''' element names differ too.
        ''' </summary>
        Public Property Remark() As String
            Get
                Return Me.remarkField
            End Get
            Set
                Me.remarkField = value
            End Set
        End Property
        
        Public Property Brand() As String
            Get
                Return Me.brandField
            End Get
            Set
                Me.brandField = value
            End Set
        End Property
        
        Public Property statusCodeID() As Integer
            Get
                Return Me.statusCodeIDField
            End Get
            Set
                Me.statusCodeIDField = value
            End Set
        End Property
        
        Public Property internalReference() As String
            Get
                Return Me.internalReferenceField
            End Get
            Set
                Me.internalReferenceField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Part line belonging to a tender; it differs from WorkOrderPart only in the name of its
    ''' parent-key property.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.nohausystems.com/")>  _
    Public Class TenderPart
        Inherits BasePart
        
        Private tenderIDField As Integer
        
        Public Property TenderID() As Integer
            Get
                Return Me.tenderIDField
            End Get
            Set
                Me.tenderIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Person and address record. The name is split into three parts, and the address is held both
    ''' as free lines and as street, house number, zip and city fields; no code here keeps the two
    ''' forms in step.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.nohausystems.com/")>  _
    Public Class Customer
        
        Private uIDField As Integer
        
        Private genderField As String
        
        Private firstNameField As String
        
        Private middleNameField As String
        
        Private lastNameField As String
        
        Private addressLine1Field As String
        
        Private addressLine2Field As String
        
        Private streetField As String
        
        Private houseNumberField As String
        
        Private zipCodeField As String
        
        Private cityField As String
        
        Private provinceField As String
        
        ''' <summary>
        ''' Free text here, unlike Company.Country, which is a Country object with a UID.
        ''' </summary>
        Private countryField As String
        
        Private phoneNumberField As String
        
        Private emailAddressField As String
        
        Public Property UID() As Integer
            Get
                Return Me.uIDField
            End Get
            Set
                Me.uIDField = value
            End Set
        End Property
        
        Public Property Gender() As String
            Get
                Return Me.genderField
            End Get
            Set
                Me.genderField = value
            End Set
        End Property
        
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
            End Set
        End Property
        
        Public Property MiddleName() As String
            Get
                Return Me.middleNameField
            End Get
            Set
                Me.middleNameField = value
            End Set
        End Property
        
        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
            End Set
        End Property
        
        Public Property AddressLine1() As String
            Get
                Return Me.addressLine1Field
            End Get
            Set
                Me.addressLine1Field = value
            End Set
        End Property
        
        Public Property AddressLine2() As String
            Get
                Return Me.addressLine2Field
            End Get
            Set
                Me.addressLine2Field = value
            End Set
        End Property
        
        Public Property Street() As String
            Get
                Return Me.streetField
            End Get
            Set
                Me.streetField = value
            End Set
        End Property
        
        Public Property HouseNumber() As String
            Get
                Return Me.houseNumberField
            End Get
            Set
                Me.houseNumberField = value
            End Set
        End Property
        
        Public Property ZipCode() As String
            Get
                Return Me.zipCodeField
            End Get
            Set
                Me.zipCodeField = value
            End Set
        End Property
        
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        Public Property Province() As String
            Get
                Return Me.provinceField
            End Get
            Set
                Me.provinceField = value
            End Set
        End Property
        
        Public Property Country() As String
            Get
                Return Me.countryField
            End Get
            Set
                Me.countryField = value
            End Set
        End Property
        
        Public Property PhoneNumber() As String
            Get
                Return Me.phoneNumberField
            End Get
            Set
                Me.phoneNumberField = value
            End Set
        End Property
        
        Public Property EmailAddress() As String
            Get
                Return Me.emailAddressField
            End Get
            Set
                Me.emailAddressField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs an array of summary rows with a separate count and is the result type of the paged
    ''' status query. The count is independent of the array: a reply holding 10 rows can report a
    ''' totalRecord of 57, and nothing here recomputes either value from the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.nohausystems.com/")>  _
    Public Class TenderCollection
        
        ''' <summary>
        ''' Can be Nothing when the element is absent, even if totalRecord is greater than 0.
        ''' </summary>
        Private tendersField() As CollectionItem
        
        ''' <summary>
        ''' Defaults to 0 when the element is missing, so a reply without it reads as an empty
        ''' result.
        ''' </summary>
        Private totalRecordField As Integer
        
        Public Property Tenders() As CollectionItem()
            Get
                Return Me.tendersField
            End Get
            Set
                Me.tendersField = value
            End Set
        End Property
        
        Public Property totalRecord() As Integer
            Get
                Return Me.totalRecordField
            End Get
            Set
                Me.totalRecordField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Flat summary row, copied rather than nested: a single customerName string replaces the
    ''' Customer object, and Email replaces EmailAddress. Changing a Customer does not update rows
    ''' already built from it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.nohausystems.com/")>  _
    Public Class CollectionItem
        
        Private uIDField As Integer
        
        Private dateCreatedField As Date
        
        Private licencePlateField As String
        
        Private customerNameField As String
        
        Private phoneNumberField As String
        
        Private cityField As String
        
        Private chassisNumberField As String
        
        Private carBrandCodeField As String
        
        Private carTypeCodeField As System.Nullable(Of Integer)
        
        Private mileageField As System.Nullable(Of Integer)
        
        Private emailField As String
        
        Public Property UID() As Integer
            Get
                Return Me.uIDField
            End Get
            Set
                Me.uIDField = value
            End Set
        End Property
        
        Public Property dateCreated() As Date
            Get
                Return Me.dateCreatedField
            End Get
            Set
                Me.dateCreatedField = value
            End Set
        End Property
        
        Public Property licencePlate() As String
            Get
                Return Me.licencePlateField
            End Get
            Set
                Me.licencePlateField = value
            End Set
        End Property
        
        Public Property customerName() As String
            Get
                Return Me.customerNameField
            End Get
            Set
                Me.customerNameField = value
            End Set
        End Property
        
        Public Property phoneNumber() As String
            Get
                Return Me.phoneNumberField
            End Get
            Set
                Me.phoneNumberField = value
            End Set
        End Property
        
        Public Property city() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        Public Property chassisNumber() As String
            Get
                Return Me.chassisNumberField
            End Get
            Set
                Me.chassisNumberField = value
            End Set
        End Property
        
        Public Property carBrandCode() As String
            Get
                Return Me.carBrandCodeField
            End Get
            Set
                Me.carBrandCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property carTypeCode() As System.Nullable(Of Integer)
            Get
                Return Me.carTypeCodeField
            End Get
            Set
                Me.carTypeCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property mileage() As System.Nullable(Of Integer)
            Get
                Return Me.mileageField
            End Get
            Set
                Me.mileageField = value
            End Set
        End Property
        
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds a user name, a password string and a company number. The accessors do not transform
    ''' anything, so the serializer writes each value exactly as it was set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1087.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.nohausystems.com/")>  _
    Public Class User
        
        Private userNameField As String
        
        Private passWordField As String
        
        Private companyIdField As Integer
        
        Public Property userName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
        
        Public Property passWord() As String
            Get
                Return Me.passWordField
            End Get
            Set
                Me.passWordField = value
            End Set
        End Property
        
        Public Property companyId() As Integer
            Get
                Return Me.companyIdField
            End Get
            Set
                Me.companyIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of an asynchronous tender-creation call. The base class stores the error, the
    ''' cancellation flag and the caller's state token, and this class adds the raw results array
    ''' from which Result reads the Integer return value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreateTenderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results array of the completed call. Only index 0 is read, so a successful call must
        ''' supply at least one element, or Result throws IndexOutOfRangeException.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in the same assembly creates these objects; the array reference is
        ''' stored as is, without copying.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' VB requires MyBase.New as the first statement; it records the error, the
            ' cancellation flag and the state token that RaiseExceptionIfNecessary later checks.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' RaiseExceptionIfNecessary runs first: it throws TargetInvocationException wrapping Error
        ''' when the call failed, or InvalidOperationException when the call was cancelled. Only
        ''' after that is element 0 converted; CType of Nothing to Integer yields 0, so a missing
        ''' value reads as 0.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of the asynchronous call that returns summary rows as a CollectionItem array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTendersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' CType to an array type is a reference conversion. If element 0 holds some other type,
        ''' InvalidCastException results; Nothing passes through unchanged, so callers should check
        ''' before iterating.
        ''' </summary>
        Public ReadOnly Property Result() As CollectionItem()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CollectionItem())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of the per-customer query, which returns full Tender objects including their line
    ''' arrays rather than summary rows.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTendersForCustomerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reading Result after an error or a cancellation throws rather than returning Nothing, so
        ''' check Error and Cancelled first when an exception is not wanted.
        ''' </summary>
        Public ReadOnly Property Result() As Tender()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Tender())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of the per-customer query filtered by status, with the same full Tender array shape
    ''' as the unfiltered per-customer call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTendersForCustomerWithStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Converts element 0 after the error check; an empty reply arrives as Nothing or as a
        ''' zero-length array, and both must be handled.
        ''' </summary>
        Public ReadOnly Property Result() As Tender()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Tender())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of the status-filtered query, returning CollectionItem summary rows like the
    ''' unfiltered list call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTendersWithStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Result can be read any number of times, and each read repeats the error check and the
        ''' conversion of element 0.
        ''' </summary>
        Public ReadOnly Property Result() As CollectionItem()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CollectionItem())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of the paged status query. Its Result is a single TenderCollection that holds both
    ''' the page of rows and the reported total.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTendersWithStatusWithPagingCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The cast yields the wrapper object itself; its Tenders array may still be Nothing even
        ''' when this Result is not.
        ''' </summary>
        Public ReadOnly Property Result() As TenderCollection
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),TenderCollection)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of fetching one tender by key, returned as a single Tender.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTenderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' An unmatched key can come back as Nothing, which CType passes through unchanged, so
        ''' check before reading members.
        ''' </summary>
        Public ReadOnly Property Result() As Tender
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Tender)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of an asynchronous delete call that returns a Boolean.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeleteTenderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' CType of Nothing to Boolean gives False, so a missing return value cannot be told apart
        ''' from a False result; a failed or cancelled call throws here instead.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
End Namespace
