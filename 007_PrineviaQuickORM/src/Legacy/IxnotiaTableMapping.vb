Namespace Legacy
''' <summary>
''' I contain table mapping data for my owning objecttype
''' </summary>
''' <remarks></remarks>
Public Class IxnotiaTableMapping
    Inherits Attribute
    Private m_tableName As String
    ''' <summary>
    ''' i contain the name of the reference table
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Property TableName() As String
        Get
            Return m_tableName
        End Get
        Set(ByVal value As String)
            m_tableName = value
        End Set
    End Property
    ''' <summary>
    ''' i contain a flag that specifies whether or not i use the automatic identity insertion of mssql2005
    ''' </summary>
    ''' <remarks></remarks>
    Private m_useIdentity As Boolean = True
    ''' <summary>
    ''' i contain a flag that specifies whether or not i use the automatic identity insertion of mssql2005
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
    ''' i am the only constructor on this object, i provide the tablename for a given objecttype
    ''' </summary>
    ''' <remarks>
    ''' By default i will assume the objecttype to be using mssql automatic identity feature to create rows properly 
    ''' </remarks>
    Public Sub New(ByVal tableName As String)
        m_tableName = tableName
        ' UseIdentity defaults to True with this constructor. Use the two-argument constructor to
        ' turn it off for a type.
        m_useIdentity = True
    End Sub
    ''' <summary>
    ''' useIdentity is stored as given and copied into IxnotiaTableInfo.UseIdentity.
    ''' </summary>
    Public Sub New(ByVal tableName As String, ByVal useIdentity As Boolean)
        m_tableName = tableName
        Me.m_useIdentity = useIdentity
    End Sub
End Class
End Namespace
