' Attribute naming a property's column and optionally its DbType and size; ColumnInfo prefers
' these values over those it infers from the property itself.
Imports System.Data

Namespace Poco
<AttributeUsage(AttributeTargets.Property)> _
Public Class ColumnAttribute
    Inherits Attribute

    Public Sub New(ByVal columnName As String)
        m_columnName = columnName
    End Sub
    Public Sub New(ByVal columnName As String, ByVal type As DbType)
        m_columnName = columnName
        m_type = type
    End Sub
    Public Sub New(ByVal columnName As String, ByVal type As DbType, ByVal size As Int32)
        m_columnName = columnName
        m_type = type
        m_size = size
    End Sub

    Private m_columnName As String
    Public ReadOnly Property ColumnName() As String
        Get
            Return Me.m_columnName
        End Get
    End Property

    ''' <summary>
    ''' Stays 0 unless the three-argument constructor supplies a size.
    ''' </summary>
    Private m_size As Integer
    Public ReadOnly Property Size() As Integer
        Get
            Return m_size
        End Get
    End Property
    ''' <summary>
    ''' Nullable so an unset type can be told apart; only then does ColumnInfo infer one from the
    ''' property's CLR type.
    ''' </summary>
    Private m_type As DbType?
    Public ReadOnly Property Type() As Nullable(Of DbType)
        Get
            Return m_type
        End Get
    End Property
End Class
End Namespace
