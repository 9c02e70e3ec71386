' Obtains the sequence number that the EbGetVolgnummer command returns for a name. The command
' runs once at construction, and the Volgnummer column of its first row is stored. Volgnummer then
' keeps that value.
Imports Prinevia.QuickORM

Namespace EasyBook
Public Class EbVolgnummer
    Inherits EbObject

    Private m_naam As String
    Private m_volgnummer As Integer
    Private m_connection As ExtSqlConnection

    Public ReadOnly Property Naam() As String
        Get
            Return m_naam
        End Get
    End Property

    Public ReadOnly Property Volgnummer() As Integer
        Get
            Return m_volgnummer
        End Get
    End Property

    Public Sub New(ByVal context As EbContext, ByVal naam As String)
        MyBase.New(context)
        m_naam = naam
        GetVolgnummer()
    End Sub

    Public Sub New(ByVal context As EbContext, ByVal connection As ExtSqlConnection, ByVal naam As String)
        MyBase.New(context)
        m_connection = connection
        m_naam = naam
        GetVolgnummer()
    End Sub

    Private Sub GetVolgnummer()
        Dim cmd As ExtSqlCommand = New ExtSqlCommand("EbGetVolgnummer", True)
        ' Without a supplied connection the command uses the context's connection string.
        ' Otherwise it runs on the given connection.
        If m_connection Is Nothing Then
            cmd.ConnectionString = Context.ConnectionString
        Else
            cmd.Connection = m_connection
        End If
        cmd.AddSqlParameter("@naam", m_naam)
        Dim dr As DataRow = cmd.GetFirstDataRow
        m_volgnummer = CInt(dr("Volgnummer"))
    End Sub
End Class
End Namespace
