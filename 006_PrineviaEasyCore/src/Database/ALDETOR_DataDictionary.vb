' Reads the A_DD entries for one database and table into a DataSet and can write edits back.
' ConnectionString and Database must be set before Open. Open fills a DataTable named after the
' table and keeps the adapter. Update then uses that adapter to build its insert, update and
' delete commands.
Imports Prinevia
Imports Prinevia.EasyCore.Database
Imports System.Data.SqlClient


Namespace Database
Public Class ALDETOR_DataDictionary
	
    Dim m_Ds As New DataSet
    Dim m_Con As New SqlClient.SqlConnection
    Dim m_Sd As SqlClient.SqlDataAdapter
	
    Dim m_Database As String
	
    Dim m_ConnectionString As String
	
    ''' <summary>
    ''' Returns True whenever it does not throw; a query error is passed on after the connection is
    ''' closed.
    ''' </summary>
    Function Open(ByVal pTable As String, Optional ByVal pClearFirst As Boolean = False) As Boolean
		
        ' Clearing keeps the DataTable and its schema, so the fill below reloads rows into an
        ' empty table instead of adding to old ones.
        If pClearFirst Then
            If Ds.Tables.Contains(pTable) = True Then
                Ds.Tables(pTable).Clear()
            End If
			
        End If
        ' A table is loaded only once. Later calls reuse the cached DataTable and do not query
        ' again, unless pClearFirst is set.
        If pClearFirst OrElse Ds.Tables.Contains(pTable) = False Then
            Con.Open()
            Try
            Dim vSql As String = ""
            ModDatabase.AddStr(vSql, "Select * From A_DD")
            ModDatabase.AddStr(vSql, "Where DatabaseName = @DatabaseName")
            ModDatabase.AddStr(vSql, "And TableName = @TableName")
            ModDatabase.AddStr(vSql, "Order by FieldName")
            m_Sd = New SqlClient.SqlDataAdapter(vSql, Con)
            ' A Nothing database or table name is sent as an empty string.
            m_Sd.SelectCommand.Parameters.AddWithValue("@DatabaseName", If(Me.Database, ""))
            m_Sd.SelectCommand.Parameters.AddWithValue("@TableName", If(pTable, ""))
            m_Sd.SelectCommand.CommandTimeout = ModDatabase.gCommandTimeout
            m_Sd.Fill(Ds, pTable)
            Finally
            Con.Close()
            End Try
        End If
        Open = True
		
    End Function
    ''' <summary>
    ''' Works only after an Open on this instance, because it uses the adapter that call created.
    ''' The test checks for changes in the whole DataSet, not only in pTable.
    ''' </summary>
    Function Update(ByVal pTable As String) As Boolean
		
        If Ds.Tables.Contains(pTable) And Ds.HasChanges Then
            Dim Bld As New SqlCommandBuilder(m_Sd)
            m_Sd.InsertCommand = Bld.GetInsertCommand
            m_Sd.DeleteCommand = Bld.GetDeleteCommand
            m_Sd.UpdateCommand = Bld.GetUpdateCommand
            m_Sd.Update(Ds, pTable)
        End If
		
        Update = True
		
    End Function
    Property Database() As String
        Get
            Database = m_Database
        End Get
        Set(ByVal Value As String)
            m_Database = Value
        End Set
    End Property
    Property Ds() As DataSet
        Get
            Ds = m_Ds
        End Get
        Set(ByVal Value As DataSet)
            m_Ds = Value
        End Set
    End Property
    Property Con() As SqlClient.SqlConnection
        Get
            Con = m_Con
        End Get
        Set(ByVal Value As SqlClient.SqlConnection)
            m_Con = Value
        End Set
    End Property
    Property ConnectionString() As String
        Get
            ConnectionString = m_ConnectionString
        End Get
        Set(ByVal Value As String)
            ' The string is also pushed onto the current connection, so it must be set before
            ' Open.
            m_ConnectionString = Value
            m_Con.ConnectionString = m_ConnectionString
        End Set
    End Property
End Class
End Namespace
