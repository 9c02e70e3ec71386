Imports System.Reflection

Namespace Legacy
''' <summary>
''' I contain all data required for a table insert/update
''' In addition I am able to populate myself with data describing a mapping between a record based on my TableName and the itemtype 
''' that will be used to aggregate it's data
''' </summary>
''' <remarks></remarks>
Public Class IxnotiaTableInfo
#Region " ITEMTYPE "
    Private m_itemType As Type
    ''' <summary>
    ''' i contain the type of item attribute data should be populated from
    ''' </summary>
    Public Overridable Property ItemType() As Type
        Get
            Return Me.m_itemType
        End Get
        Set(ByVal value As Type)
            Me.m_itemType = value
        End Set
    End Property
#End Region
#Region " TABLENAME "
    Private m_tableName As String
    ''' <summary>
    ''' I specify the db table referenced to either provide data for or to be updated with data from my owning Attdatabase
    ''' </summary>
    Public Overridable Property TableName() As String
        Get
            Return Me.m_tableName
        End Get
        Set(ByVal value As String)
            Me.m_tableName = value
        End Set
    End Property
#End Region
#Region " TABLEDATA "
    Private m_tableData As List(Of IxnotiaMemberData)
    ''' <summary>
    ''' I contain the list of fields and associated values that will be updated to the referenced table 
    ''' or filled from the underlying record based on my type and my table name
    ''' </summary>
    Public Overridable Property TableData() As List(Of IxnotiaMemberData)
        Get
            Return Me.m_tableData
        End Get
        Set(ByVal value As List(Of IxnotiaMemberData))
            Me.m_tableData = value
        End Set
    End Property
#End Region
#Region " KEY INFO "
    Private m_tableKeys As List(Of IxnotiaMemberData)
    ''' <summary>
    ''' I specify the keyfield or keyfields an optional identity and/or foreign key(s) of my underlying table
    ''' </summary>
    Public Overridable Property TableKeys() As List(Of IxnotiaMemberData)
        Get
            Return Me.m_tableKeys
        End Get
        Set(ByVal value As List(Of IxnotiaMemberData))
            Me.m_tableKeys = value
        End Set
    End Property
#End Region
#Region " LINKEDDATA "
    Private m_tableLinks As List(Of IxnotiaMemberData)
    ''' <summary>
    ''' I specify the keyfield or keyfields an optional identity and/or foreign key(s) of my underlying table
    ''' </summary>
    Public Overridable Property TableLinks() As List(Of IxnotiaMemberData)
        Get
            Return Me.m_tableLinks
        End Get
        Set(ByVal value As List(Of IxnotiaMemberData))
            Me.m_tableLinks = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' i contain the flag that specifies whether or not this class is allowed to be inserted using the SetAutoIdentity feature of mssql
    ''' </summary>
    ''' <remarks></remarks>
    Private m_useIdentity As Boolean = True
    ''' <summary>
    ''' i contain the flag that specifies whether or not this class is allowed to be inserted using the SetAutoIdentity feature of mssql
    ''' </summary>
    ''' <remarks></remarks>
    Public Property UseIdentity() As Boolean
        Get
            Return Me.m_useIdentity
        End Get
        Set(ByVal value As Boolean)
            Me.m_useIdentity = value
        End Set
    End Property
    ''' <summary>
    ''' I am the default constructor
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' I populate myself with the sufficient values and memberData to form a mapping between an active instance of an itemtype to a tuple in my referenced table
    ''' </summary>
    ''' <param name="item"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal item As Object)
        ' Property values are read once here into TableData and TableKeys. Later changes to the
        ' item's properties do not update these lists.
        Me.m_itemType = item.GetType
        Me.m_tableName = GetTableNameFromObjectType(item.GetType)
        Me.m_tableData = GetMemberDataFromObject(item)
        Me.m_tableKeys = GetKeysFromObject(item)
        Me.m_tableLinks = GetLinkedDataFromObject(item)
        Me.m_useIdentity = GetUseIdentityFromObjectType(item.GetType)
        ' DoChecks runs last, so a type without a table mapping or keys is fully reflected before
        ' it fails with IxnotiaOrmException.
        DoChecks()
    End Sub
    ''' <summary>
    ''' i populate myself with the sufficient values and memberData to form a mapping between an itemtype and a tuple in my referenced table
    ''' </summary>
    ''' <param name="itemType"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal itemType As Type)
        ' Unlike the object constructor, this leaves every FieldValue unset. Only names, types and
        ' PropertyInfo are filled.
        Me.m_itemType = itemType
        Me.m_tableName = GetTableNameFromObjectType(itemType)
        Me.m_tableData = GetMemberDataFromObjectType(itemType)
        Me.m_tableKeys = GetKeysFromObjectType(itemType)
        Me.m_useIdentity = GetUseIdentityFromObjectType(itemType)
        DoChecks()
    End Sub
    ''' <summary>
    ''' I check a number of restrictions to table structure etc. to ensure i stry not to populate a table unreliably
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoChecks()
        ' TableName is Nothing when the type has no IxnotiaTableMapping, or has one built with
        ' Nothing.
        If Me.m_tableName Is Nothing Then Throw New IxnotiaOrmException("There is no table mapping for this object")
        ' At least one IxnotiaKeyMapping property is required. TableData may still be empty.
        If Me.m_tableKeys.Count = 0 Then Throw New IxnotiaOrmException("There are no table keys for this object")
    End Sub
    ''' <summary>
    ''' i read out the table mapping data from an objecttype
    ''' </summary>
    ''' <param name="itemType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetTableNameFromObjectType(ByVal itemType As Type) As String
        ' Attribute.GetCustomAttributes on a type includes inherited attributes, so a derived
        ' class uses its base class's table mapping unless it declares its own. The first
        ' IxnotiaTableMapping found wins.
        Dim attributes() As Attribute = Attribute.GetCustomAttributes(itemType)
        For Each attr In attributes
            If TypeOf attr Is IxnotiaTableMapping Then Return CType(attr, IxnotiaTableMapping).TableName
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' i read out the identity  use data from an objecttype
    ''' </summary>
    ''' <param name="itemType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetUseIdentityFromObjectType(ByVal itemType As Type) As Boolean
        Dim attributes() As Attribute = Attribute.GetCustomAttributes(itemType)
        For Each attr In attributes
            If TypeOf attr Is IxnotiaTableMapping Then Return CType(attr, IxnotiaTableMapping).UseIdentity
        Next
        ' True when the type has no IxnotiaTableMapping, matching IxnotiaTableMapping's own default. Such
        ' a type fails DoChecks anyway because it has no table name.
        Return True
    End Function
    ''' <summary>
    ''' i generate a list of memberdata with foreign keys from an object
    ''' </summary>
    ''' <param name="item"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetLinkedDataFromObject(ByVal item As Object) As List(Of IxnotiaMemberData)
        Dim memberList As New List(Of IxnotiaMemberData)
        Dim pis() As PropertyInfo = item.GetType.GetProperties
        For Each pi In pis
            Dim attributes() As Attribute = Attribute.GetCustomAttributes(pi)
            For Each attr In attributes
                If TypeOf attr Is IxnotiaLinkedMapping Then
                    Dim member As New IxnotiaMemberData
                    member.FieldName = CType(attr, IxnotiaLinkedMapping).KeyMember
                    member.FieldValue = GetPropertyValue(item, member.FieldName)  'The given keymember should be known with the mapping object and holds the value for the linked key
                    member.FieldType = SqlDbType.Int
                    member.Info = pi
                    memberList.Add(member)
                End If
            Next
        Next
        Return memberList
    End Function

    ''' <summary>
    ''' i generate a list of memberdata from a given object
    ''' </summary>
    ''' <param name="item"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetMemberDataFromObject(ByVal item As Object) As List(Of IxnotiaMemberData)
        Dim memberList As New List(Of IxnotiaMemberData)
        ' Only public properties are scanned. A mapped non-public property is ignored.
        Dim pis() As PropertyInfo = item.GetType.GetProperties
        For Each pi In pis
            ' A property qualifies through an IxnotiaFieldMapping, or through an IxnotiaKeyMapping with
            ' IncludeWithInsert set.
            Dim fieldMapping As IxnotiaFieldMapping = GetFieldMappingFromMember(pi)
            If Not fieldMapping Is Nothing Then
                Dim member As New IxnotiaMemberData
                member.FieldName = fieldMapping.FieldName
                member.FieldType = fieldMapping.FieldType
                ' An exception thrown by the property getter propagates wrapped in a
                ' TargetInvocationException.
                member.FieldValue = pi.GetValue(item, Nothing)
                member.Info = pi
                memberList.Add(member)
            End If
        Next
        Return memberList
    End Function
    ''' <summary>
    ''' I generate a list of memberdata for table application from a given objecttype
    ''' </summary>
    ''' <param name="itemType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetMemberDataFromObjectType(ByVal itemType As Type) As List(Of IxnotiaMemberData)
        ' Same selection as GetMemberDataFromObject, but FieldValue stays unset.
        Dim memberList As New List(Of IxnotiaMemberData)
        Dim pis() As PropertyInfo = itemType.GetProperties
        For Each pi In pis
            Dim fieldMapping As IxnotiaFieldMapping = GetFieldMappingFromMember(pi)
            If Not fieldMapping Is Nothing Then
                Dim member As New IxnotiaMemberData
                member.FieldName = fieldMapping.FieldName
                member.FieldType = fieldMapping.FieldType
                member.Info = pi
                memberList.Add(member)
            End If
        Next
        Return memberList
    End Function
    ''' <summary>
    ''' i generate a list containing memberdata representing table keyfields from a given object
    ''' </summary>
    ''' <param name="item"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetKeysFromObject(ByVal item As Object) As List(Of IxnotiaMemberData)
        Dim memberList As New List(Of IxnotiaMemberData)
        Dim pis() As PropertyInfo = item.GetType.GetProperties
        For Each pi In pis
            Dim attributes() = Attribute.GetCustomAttributes(pi)
            ' Each IxnotiaKeyMapping on a property yields its own entry.
            For Each attr In attributes
                If TypeOf attr Is IxnotiaKeyMapping Then
                    Dim member As New IxnotiaMemberData
                    member.FieldName = CType(attr, IxnotiaKeyMapping).KeyName
                    member.FieldValue = pi.GetValue(item, Nothing)
                    ' Here the key keeps its declared KeyType. In TableData the same key is always
                    ' typed Int.
                    member.FieldType = CType(attr, IxnotiaKeyMapping).KeyType
                    member.Info = pi
                    memberList.Add(member)
                End If
            Next
        Next
        Return memberList
    End Function

    ''' <summary>
    ''' i generate a list containing memberdata representing table keyfields from a given objectType
    ''' </summary>
    ''' <param name="itemType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetKeysFromObjectType(ByVal itemType As Type) As List(Of IxnotiaMemberData)
        Dim memberList As New List(Of IxnotiaMemberData)
        Dim pis() As PropertyInfo = itemType.GetProperties
        For Each pi In pis
            Dim attributes() = Attribute.GetCustomAttributes(pi)
            For Each attr In attributes
                If TypeOf attr Is IxnotiaKeyMapping Then
                    Dim member As New IxnotiaMemberData
                    member.FieldName = CType(attr, IxnotiaKeyMapping).KeyName
                    member.FieldType = CType(attr, IxnotiaKeyMapping).KeyType
                    member.Info = pi
                    memberList.Add(member)
                End If
            Next
        Next
        Return memberList
    End Function
    ''' <summary>
    ''' Obtains the buitin fieldmapping or generates a default for keys
    ''' </summary>
    ''' <param name="info"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetFieldMappingFromMember(ByVal info As MemberInfo) As IxnotiaFieldMapping
        Dim attributes() = Attribute.GetCustomAttributes(info)
        ' The first matching attribute wins. If a property carries both a field mapping and a key
        ' mapping, whichever reflection returns first decides.
        For Each attr In attributes
            If TypeOf attr Is IxnotiaFieldMapping Then
                Return DirectCast(attr, IxnotiaFieldMapping)
            End If
            If TypeOf attr Is IxnotiaKeyMapping Then
                Dim key As IxnotiaKeyMapping = CType(attr, IxnotiaKeyMapping)
                ' Keys without IncludeWithInsert are left out of TableData but still appear in
                ' TableKeys.
                If key.IncludeWithInsert Then
                    ' A key included this way is always mapped as SqlDbType.Int, whatever its
                    ' KeyType says.
                    Return New IxnotiaFieldMapping(key.KeyName, SqlDbType.Int)
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' I get the value from a property that may have an indirect reference through a nullable
    ''' </summary>
    ''' <param name="item">i contain the object on which the proprty should be searched</param>
    ''' <param name="key">i contain the name of the property to be searched on the given object</param>
    ''' <returns>Either the value of either the vaule or nothing</returns>
    Private Function GetPropertyValue(ByVal item As Object, ByVal key As String) As Object
        ' Returns Nothing both when no property has this name and when its value is Nothing.
        ' Callers cannot tell the two apart.
        Dim foundPi As PropertyInfo = Nothing
        Dim pis() As PropertyInfo = item.GetType.GetProperties
        For Each pi In pis
            ' The first public property whose name equals key is used.
            If pi.Name = key Then
                foundPi = pi
                Exit For
            End If
        Next

        If foundPi Is Nothing Then
            Return Nothing
        End If
        Return foundPi.GetValue(item, Nothing)
    End Function
End Class

End Namespace
