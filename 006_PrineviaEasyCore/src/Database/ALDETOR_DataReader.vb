' Runs a SQL query on a connection the caller has opened, keeping the command and reader so
' Dispose can release them; the connection itself is left open.
Imports System.Data.SqlClient

Namespace Database
Public Class ALDETOR_DataReader
    Implements IDisposable

    Private m_Connection As ALDETOR_DBConnection
    Private m_Dr As SqlDataReader
    Private m_SqlCom As SqlCommand

    Function ExecuteReader(ByVal pSql As String, ByVal pConnection As ALDETOR_DBConnection) As SqlDataReader

        ' The statement is stored in gPendingSql before it runs, and any failure is rethrown with
        ' the original exception as its inner exception.
        gPendingSql = pSql
        Try
            m_SqlCom = New SqlCommand(pSql, pConnection.SqlConnection)
            m_Dr = m_SqlCom.ExecuteReader
        Catch ex As Exception
            Throw New Exception("Fout: ExecuteReader ", ex)
        End Try

        Return m_Dr

    End Function
    Property Dr() As SqlDataReader
        Get
            Dr = m_Dr
        End Get
        Set(ByVal Value As SqlDataReader)
            m_Dr = Value
        End Set
    End Property
    Public Sub Dispose() Implements IDisposable.Dispose

        m_Connection = Nothing
        If m_SqlCom IsNot Nothing Then m_SqlCom.Dispose()
        If m_Dr IsNot Nothing Then m_Dr.Close()

    End Sub
End Class
End Namespace
