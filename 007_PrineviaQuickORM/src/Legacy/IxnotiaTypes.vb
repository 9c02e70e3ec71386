Imports System.Data
Imports System.Data.SqlClient
Imports System.Reflection

Namespace Legacy
''' <summary>
''' Carries one mapped property: its column name, SQL type, current value and the PropertyInfo used
''' to set it when rows are read back.
''' </summary>
Public Class IxnotiaMemberData
    Public Property FieldName As String
    Public Property FieldValue As Object
    Public Property FieldType As SqlDbType
    Public Property Info As PropertyInfo
End Class

<AttributeUsage(AttributeTargets.Property)>
Public Class IxnotiaFieldMapping
    Inherits Attribute
    Public ReadOnly Property FieldName As String
    Public ReadOnly Property FieldType As SqlDbType
    Public Sub New(fieldName As String, fieldType As SqlDbType)
        _FieldName = fieldName
        _FieldType = fieldType
    End Sub
End Class

<AttributeUsage(AttributeTargets.Property)>
Public Class IxnotiaKeyMapping
    Inherits Attribute
    Public ReadOnly Property KeyName As String
    ''' <summary>
    ''' The key type stays Int unless the attribute usage sets it.
    ''' </summary>
    Public Property KeyType As SqlDbType = SqlDbType.Int
    Public Property IncludeWithInsert As Boolean
    Public Sub New(keyName As String)
        _KeyName = keyName
    End Sub
End Class

<AttributeUsage(AttributeTargets.Property)>
Public Class IxnotiaLinkedMapping
    Inherits Attribute
    Public Property KeyMember As String
End Class

Public Class IxnotiaOrmException
    Inherits Exception
    Public Sub New(message As String)
        MyBase.New(message)
    End Sub
End Class

''' <summary>
''' Insert and Delete on the table of T's IxnotiaTableMapping. Keys are written on insert unless the
''' type uses an identity and has a single key.
''' </summary>
Public Class IxnotiaActiveRecord(Of T)
    ''' <summary>
    ''' Builds a parameterised INSERT from the item's mapped data columns. Keys are appended unless
    ''' the table uses an identity with exactly one key, so an identity table with two keys still
    ''' writes both. A key whose column name already appears among the data columns is not added a
    ''' second time.
    ''' </summary>
    Public Shared Function Insert(connectionString As String, item As T) As Integer
        Dim info As New IxnotiaTableInfo(item)
        Dim members As New List(Of IxnotiaMemberData)(info.TableData)
        If Not (info.UseIdentity AndAlso info.TableKeys.Count = 1) Then
            members.AddRange(info.TableKeys.Where(Function(k) Not members.Any(Function(m) m.FieldName = k.FieldName)))
        End If
        Dim cmd As New ExtSqlCommand(String.Format("INSERT INTO [{0}] ({1}) VALUES ({2})", info.TableName,
            String.Join(", ", members.Select(Function(m) "[" & m.FieldName & "]")),
            String.Join(", ", members.Select(Function(m, i) "@p" & i))), False, connectionString)
        ' Parameters are named by list position to match the @p0, @p1 placeholders built above; a
        ' Nothing value is sent as DBNull and the size is passed as 0.
        For i = 0 To members.Count - 1
            cmd.AddSqlParameter("@p" & i, members(i).FieldType, 0, If(members(i).FieldValue, DBNull.Value))
        Next
        Return cmd.ExecuteNonQuery()
    End Function

    ''' <summary>
    ''' keys are matched to the key properties in their declaration order.
    ''' </summary>
    Public Shared Function Delete(connectionString As String, keys As Integer()) As Integer
        ' Delete reads the mapping from the type alone, so no instance is needed; with keys A and
        ' B the text becomes DELETE FROM [Table] WHERE [A] = @p0 AND [B] = @p1.
        Dim info As New IxnotiaTableInfo(GetType(T))
        Dim cmd As New ExtSqlCommand(String.Format("DELETE FROM [{0}] WHERE {1}", info.TableName,
            String.Join(" AND ", info.TableKeys.Select(Function(k, i) "[" & k.FieldName & "] = @p" & i))), False, connectionString)
        ' keys must hold at least as many values as TableKeys or the indexing throws; any extra
        ' values are ignored.
        For i = 0 To info.TableKeys.Count - 1
            cmd.AddSqlParameter("@p" & i, keys(i))
        Next
        Return cmd.ExecuteNonQuery()
    End Function
End Class

''' <summary>
''' Reads rows into new T objects through their Ixnotia field and key mappings.
''' </summary>
Public Class BriroZoContext
    Private ReadOnly m_connectionString As String
    Public Sub New(connectionString As String)
        m_connectionString = connectionString
    End Sub

    ''' <summary>
    ''' Runs the command and creates one new T per returned row; a command with neither a connection
    ''' nor a connection string falls back to this context's string.
    ''' </summary>
    Public Function GetFromExtSqlCommand(Of T As New)(command As ExtSqlCommand) As T()
        If command.Connection Is Nothing AndAlso String.IsNullOrEmpty(command.ConnectionString) Then command.ConnectionString = m_connectionString
        Dim info As New IxnotiaTableInfo(GetType(T))
        Dim result As New List(Of T)
        For Each row As DataRow In command.GetDataTable().Rows
            Dim item As New T
            ' Data mappings are applied before key mappings. A column missing from the result or
            ' holding DBNull leaves that property at its default. Other values pass through
            ' Convert.ChangeType to the property's type, which throws when no conversion exists.
            For Each member In info.TableData.Concat(info.TableKeys)
                If row.Table.Columns.Contains(member.FieldName) AndAlso Not DBNull.Value.Equals(row(member.FieldName)) Then
                    member.Info.SetValue(item, Convert.ChangeType(row(member.FieldName), member.Info.PropertyType), Nothing)
                End If
            Next
            result.Add(item)
        Next
        Return result.ToArray()
    End Function
End Class
End Namespace
