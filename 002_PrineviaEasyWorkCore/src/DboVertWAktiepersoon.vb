' Builds read-only records (person number, name, e-mail and an always-selected flag) from a
' DataRow and offers shared lookups whose SQL comes from the SqlStatements resources.
' GetActiePersonenByString turns a comma-separated list of numbers into records by calling
' GetActiePersoon once per number.
Imports Prinevia.QuickORM
Imports Prinevia.Common

Public Class DboVertWAktiepersoon

    Private m_persoonnr As Integer
    Public ReadOnly Property Persoonnr As Integer
        Get
            Return m_persoonnr
        End Get
    End Property

    Private m_naam As String
    Public ReadOnly Property Naam As String
        Get
            Return m_naam
        End Get
    End Property

    Private m_email As String
    Public ReadOnly Property Email As String
        Get
            Return m_email
        End Get
    End Property

    Private m_altijdGeselecteerd As Boolean
    Public ReadOnly Property AltijdGeselecteerd As Boolean
        Get
            Return m_altijdGeselecteerd
        End Get
    End Property

    Public Sub New()
    End Sub

    ''' <summary>
    ''' All four columns must hold non-null, convertible values, because a DBNull in any of them
    ''' makes the CInt, CStr or CBool conversion throw.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        m_persoonnr = CInt(dr("vwap_Aktiepersoonnr"))
        m_naam = CStr(dr("vwap_AktiepersoonNaam"))
        m_altijdGeselecteerd = CBool(dr("vwap_AktiepersoonAltijd"))
        m_email = CStr(dr("vwap_AktiepersoonEmailadres"))
    End Sub

    Public Shared Function GetActiePersonen(ByVal connectionString As String) As DataTable
        Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetActiePersonen) With {.ConnectionString = connectionString}
        Return cmd.GetDataTable()
    End Function

    Public Shared Function GetActiePersonenByString(ByVal connectionString As String, ByVal personen As String) As List(Of DboVertWAktiepersoon)
        Dim rtn As New List(Of DboVertWAktiepersoon)
        ' The input "3, 7" gives two lookups. Integer.Parse accepts surrounding spaces but throws
        ' on an empty or non-numeric part, so an empty string or a trailing comma fails.
        Dim perArray() As String = personen.Split(","c)
        For Each persoon As String In perArray
            Dim persoonnr As Integer = Integer.Parse(persoon)
            ' A number with no matching row adds Nothing to the list and keeps its position.
            rtn.Add(GetActiePersoon(connectionString, persoonnr))
        Next
        Return rtn
    End Function

    Public Shared Function GetActiePersoon(ByVal connectionString As String, ByVal persoonnr As Integer) As DboVertWAktiepersoon
        Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetActiepersoon) With {.ConnectionString = connectionString}
        cmd.AddSqlParameter("@persoonnr", persoonnr)
        Dim dr As DataRow = cmd.GetFirstDataRow()
        If (dr Is Nothing) Then Return Nothing
        Return New DboVertWAktiepersoon(dr)
    End Function

End Class
