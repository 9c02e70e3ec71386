' Holds a Vertegenwoordigersnr and a Naam that can be changed after construction, and loads one
' record by number using SQL from the SqlStatements resources.
Imports Prinevia.QuickORM
Imports Prinevia.Common

Public Class DboVertWVertegenwoordiger

    Private m_vertegenwoordigersnr As Integer
    Public Property Vertegenwoordigersnr As Integer
        Get
            Return m_vertegenwoordigersnr
        End Get
        Set(value As Integer)
            m_vertegenwoordigersnr = value
        End Set
    End Property

    Private m_naam As String
    Public Property Naam As String
        Get
            Return m_naam
        End Get
        Set(value As String)
            m_naam = value
        End Set
    End Property

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Both columns must be non-null, or CInt or CStr throws.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        m_vertegenwoordigersnr = CInt(dr("vwvt_Vertegenwoordigersnr"))
        m_naam = CStr(dr("vwvt_Naam"))
    End Sub

    ''' <summary>
    ''' Returns Nothing instead of throwing when no row has the given number.
    ''' </summary>
    Public Shared Function GetById(ByVal connectionString As String, ByVal vertegenwoordigersnr As Integer) As DboVertWVertegenwoordiger
        Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetVertegenwoordiger) With {.ConnectionString = connectionString}
        cmd.AddSqlParameter("@vertegenwoordigersnr", vertegenwoordigersnr)
        Dim dr As DataRow = cmd.GetFirstDataRow()
        If (dr Is Nothing) Then Return Nothing
        Return New DboVertWVertegenwoordiger(dr)
    End Function

End Class
