' Describes how one property maps to a column, computing everything once in the constructor and
' exposing it through read-only properties. Initialize takes the name, DbType and size from the
' property's ColumnAttribute where present, falling back to the property name and a type inferred
' by GetDbType, then sets the primary-key, auto-identifier and ignore flags from their marker
' attributes. Nothing changes after construction, and any failure while reading attributes
' surfaces as PocoMappingException.
Imports System.Reflection
Imports System.Data

Namespace Poco
Public Class ColumnInfo

    Public Sub New(ByVal pi As PropertyInfo)
        m_pi = pi
        Initialize()
    End Sub

    Private Sub Initialize()
        Try
            Dim ca As ColumnAttribute = Me.GetColumnAttribute(m_pi)

            ' Column Name & Type
            If ca IsNot Nothing Then
                m_name = ca.ColumnName
            Else
                m_name = m_pi.Name
            End If
            ' The attribute's type wins only when it was set; otherwise it is inferred, so
            ' ColumnType always holds a value once construction succeeds.
            If ca IsNot Nothing AndAlso ca.Type.HasValue Then
                m_columnType = ca.Type
            Else
                m_columnType = GetDbType(m_pi.PropertyType)
            End If
            ' Size is copied even when the attribute gave none, which leaves it 0.
            If ca IsNot Nothing Then
                m_size = ca.Size
            End If

            ' GetCustomAttribute throws AmbiguousMatchException if this attribute type is found
            ' more than once; the Catch below wraps that.
            Dim pka As Attribute = Attribute.GetCustomAttribute(m_pi, GetType(PrimaryKeyAttribute))
            If pka IsNot Nothing Then
                m_isPrimaryKey = True
            End If

            Dim aia As Attribute = Attribute.GetCustomAttribute(m_pi, GetType(AutoIdentifierAttribute))
            If aia IsNot Nothing Then
                m_isAutoIdentifier = True
            End If

            Dim ia As Attribute = Attribute.GetCustomAttribute(m_pi, GetType(IgnoreAttribute))
            If ia IsNot Nothing Then
                ' Only recorded here; callers decide what ignoring a column means.
                m_ignore = True
            End If

        Catch ex As Exception
            ' Every failure in reading the attributes leaves the constructor as
            ' PocoMappingException, with the original exception as its inner exception.
            Throw New PocoMappingException("Error reading column information", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Attribute.GetCustomAttributes also searches inherited property declarations, so a
    ''' ColumnAttribute on an overridden base property is found too.
    ''' </summary>
    Private Function GetColumnAttribute(ByVal pi As PropertyInfo) As ColumnAttribute
        Dim attributes() As Attribute = Attribute.GetCustomAttributes(pi)
        For Each attr In attributes
            If TypeOf attr Is ColumnAttribute Then Return CType(attr, ColumnAttribute)
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Matches exact types with no fallback by kind: a Nullable maps like its underlying type,
    ''' while any unlisted type, such as Single, Char or an enum, falls to DbType.String. Example:
    ''' Int64? gives DbType.Int64, Single gives DbType.String.
    ''' </summary>
    Private Function GetDbType(ByVal propertyType As Type) As DbType
        If propertyType = GetType(String) Then
            Return DbType.String
        ElseIf propertyType = GetType(Boolean) Then
            Return DbType.Boolean
        ElseIf propertyType = GetType(Boolean?) Then
            Return DbType.Boolean
        ElseIf propertyType = GetType(Byte) Then
            Return DbType.Byte
        ElseIf propertyType = GetType(Byte?) Then
            Return DbType.Byte
        ElseIf propertyType = GetType(Byte()) Then
            Return DbType.Binary
        ElseIf propertyType = GetType(DateTime) Then
            Return DbType.DateTime
        ElseIf propertyType = GetType(DateTime?) Then
            Return DbType.DateTime
        ElseIf propertyType = GetType(Decimal) Then
            Return DbType.Decimal
        ElseIf propertyType = GetType(Decimal?) Then
            Return DbType.Decimal
        ElseIf propertyType = GetType(Double) Then
            Return DbType.Double
        ElseIf propertyType = GetType(Double?) Then
            Return DbType.Double
        ElseIf propertyType = GetType(Int16) Then
            Return DbType.Int16
        ElseIf propertyType = GetType(Int16?) Then
            Return DbType.Int16
        ElseIf propertyType = GetType(Int32) Then
            Return DbType.Int32
        ElseIf propertyType = GetType(Int32?) Then
            Return DbType.Int32
        ElseIf propertyType = GetType(Int64) Then
            Return DbType.Int64
        ElseIf propertyType = GetType(Int64?) Then
            Return DbType.Int64
        ElseIf propertyType = GetType(Guid) Then
            Return DbType.Guid
        ElseIf propertyType = GetType(Guid?) Then
            Return DbType.Guid
        Else
            Return DbType.String
        End If
    End Function

    ''' <summary>
    ''' The property this column describes; set only by the constructor.
    ''' </summary>
    Private m_pi As System.Reflection.PropertyInfo
    ''' <summary>
    ''' Returns the name of the column for the target property
    ''' </summary>
    Public ReadOnly Property Name() As String
        Get
            Return m_name
        End Get
    End Property
    Private m_name As String

    ''' <summary>
    ''' Returns the DbType of the current property.
    ''' </summary>
    Public ReadOnly Property ColumnType() As Nullable(Of DbType)
        Get
            Return m_columnType
        End Get
    End Property
    ''' <summary>
    ''' Nullable in type only; Initialize always assigns it.
    ''' </summary>
    Private m_columnType As Nullable(Of DbType)

    Public ReadOnly Property Size() As Integer
        Get
            Return m_size
        End Get
    End Property
    Private m_size As Integer

    ''' <summary>
    ''' Returns if the current property is an automatic identifier
    ''' </summary>
    Public ReadOnly Property IsAutoIdentifier() As Boolean
        Get
            Return m_isAutoIdentifier
        End Get
    End Property
    Private m_isAutoIdentifier As Boolean

    ''' <summary>
    ''' Returns true if the current property is part of the Primary Key otherwise, false
    ''' </summary>
    Public ReadOnly Property IsPrimaryKey() As Boolean
        Get
            Return m_isPrimaryKey
        End Get
    End Property
    Private m_isPrimaryKey As Boolean

    ''' <summary>
    ''' Returns true if the current property has been marked for ignore otherwise, false
    ''' </summary>
    Public ReadOnly Property Ignore() As Boolean
        Get
            Return m_ignore
        End Get
    End Property
    Private m_ignore As Boolean
End Class
End Namespace
