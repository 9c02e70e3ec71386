' Implements IDbContext as a designer component that keeps only a connection string and opens a
' new ExtDbContext for every call, forwards the request to it and disposes it before returning.
' The component keeps no context between calls, so ConnectionString must be set before the first
' query, and changing it only affects later calls. Each operation has two overloads: one takes a
' prebuilt ExtSqlCommand, the other takes command text plus a ParamArray of values passed through
' unchanged.
Imports Prinevia.QuickORM
Imports System.Data
Imports System.ComponentModel


Public Class DbComponent
    Inherits Component
    Implements IDbContext

    ''' <summary>
    ''' Backing field only; it is read afresh by every data method when it builds its ExtDbContext.
    ''' </summary>
    Private _ConnectionString As String
    Public Property ConnectionString As String Implements IDbContext.ConnectionString
        Get
            Return _ConnectionString
        End Get
        Set(value As String)
            _ConnectionString = value
        End Set
    End Property
    Public Function ExecuteNonQuery(command As ExtSqlCommand) As Integer Implements IDbContext.ExecuteNonQuery
        ' Using disposes the context after the Return value has been computed, so the result is
        ' handed back from an already disposed context.
        Using dbContext As New ExtDbContext(ConnectionString)
            Return dbContext.ExecuteNonQuery(command)
        End Using
    End Function
    Public Function ExecuteNonQuery(commandText As String, ParamArray params As Object()) As Integer Implements IDbContext.ExecuteNonQuery
        Using dbContext As New ExtDbContext(ConnectionString)
            Return dbContext.ExecuteNonQuery(commandText, params)
        End Using
    End Function
    ''' <summary>
    ''' The DataTable reaches the caller after its context is disposed, so it must already hold its
    ''' rows by then.
    ''' </summary>
    Public Function GetDataTable(command As ExtSqlCommand) As DataTable Implements IDbContext.GetDataTable
        Using dbContext As New ExtDbContext(ConnectionString)
            Return dbContext.GetDataTable(command)
        End Using
    End Function
    ''' <summary>
    ''' The params array is passed on as is; an empty ParamArray gives an empty array, not Nothing.
    ''' </summary>
    Public Function GetDataTable(commandText As String, ParamArray params As Object()) As DataTable Implements IDbContext.GetDataTable
        Using dbContext As New ExtDbContext(ConnectionString)
            Return dbContext.GetDataTable(commandText, params)
        End Using
    End Function
    Public Function GetExtDataSet(command As ExtSqlCommand) As ExtDataSet Implements IDbContext.GetExtDataSet
        Using dbContext As New ExtDbContext(ConnectionString)
            Return dbContext.GetExtDataSet(command)
        End Using
    End Function
    Public Function GetExtDataSet(commandText As String, ParamArray params As Object()) As ExtDataSet Implements IDbContext.GetExtDataSet
        Using dbContext As New ExtDbContext(ConnectionString)
            Return dbContext.GetExtDataSet(commandText, params)
        End Using
    End Function
    Public Function GetFirstDataRow(command As ExtSqlCommand) As DataRow Implements IDbContext.GetFirstDataRow
        Using dbContext As New ExtDbContext(ConnectionString)
            Return dbContext.GetFirstDataRow(command)
        End Using
    End Function
    Public Function GetFirstDataRow(commandText As String, ParamArray params As Object()) As DataRow Implements IDbContext.GetFirstDataRow
        Using dbContext As New ExtDbContext(ConnectionString)
            Return dbContext.GetFirstDataRow(commandText, params)
        End Using
    End Function
End Class
