' Caches every table and field name pair from the CConstanten table and answers which table a
' field name belongs to. The shared instance loads this index the first time Instance is read,
' using EwConfigManager.Instance.MainConnectionString, so that string must be set before then.
' Each lookup first compares the connection string used for the last load with the current one and
' reloads the whole index when they differ.
Imports Prinevia.Common.Data
Imports Prinevia.Common.Diagnostics

Public Class EwConstantenManager
    Private Shared _instance As EwConstantenManager

    Private _usedConnectionString As String = Nothing
    Private _lastLoad As DateTime?

    Private _fullIndex As New List(Of ConstantenIndex)

    Private Class ConstantenIndex
        Public Property TabelNaam As String
        Public Property VeldNaam As String
        Public Property HoortBijLijstLayout As Boolean
    End Class

    Public Shared ReadOnly Property Instance As EwConstantenManager
        Get
            If _instance Is Nothing Then
                _instance = New EwConstantenManager
            End If
            Return _instance
        End Get
    End Property

    Public ReadOnly Property LastLoad As DateTime?
        Get
            Return _lastLoad
        End Get
    End Property

    Protected Sub New()
        LoadData()
    End Sub

    Private Sub LoadData()
        DebugWriter.Instance.SetLastWrite()

        _fullIndex.Clear()

        Using dbs As IDbSession = New SqlSessionFactory(EwConfigManager.Instance.MainConnectionString).OpenSession
            Using reader = dbs.ExecuteReader("SELECT cs_DatabaseNaam, cs_TabelNaam, cs_VeldNaam FROM CConstanten ORDER BY cs_DatabaseNaam, cs_TabelNaam, cs_VeldNaam")
                While reader.Read
                    Dim newItem As New ConstantenIndex With {.TabelNaam = reader("cs_TabelNaam").ToString, .VeldNaam = reader("cs_VeldNaam").ToString}
                    ' Table names starting with "lijstlay" or "srchview", in any letter case, are
                    ' flagged as list layouts so lookups can skip them; for example
                    ' "SrchViewKlant" is flagged.
                    newItem.HoortBijLijstLayout = (newItem.TabelNaam.ToLower.StartsWith("lijstlay") Or newItem.TabelNaam.ToLower.StartsWith("srchview"))
                    _fullIndex.Add(newItem)
                End While
            End Using
        End Using

        ' The string is recorded only after the read finishes, so CheckForReload can detect a
        ' later change.
        _usedConnectionString = EwConfigManager.Instance.MainConnectionString
        _lastLoad = DateTime.Now

        DebugWriter.Instance.WriteLine("EwConstantenManager.LoadData")
    End Sub

    Public Sub Reload()
        LoadData()
    End Sub

    Private Sub CheckForReload()
        If _usedConnectionString <> EwConfigManager.Instance.MainConnectionString Then
            Reload()
        End If
    End Sub

    Public Function GetTablename(veldnaam As String, Optional zoekNietInLijstLayouts As Boolean = False) As String
        CheckForReload()
        Dim result As ConstantenIndex
        If zoekNietInLijstLayouts = True Then
            ' Because LoadData sorts the rows by database, table and field name, the first match
            ' in that order wins when several tables hold the field.
            result = (From ci In _fullIndex Where ci.VeldNaam = veldnaam And ci.HoortBijLijstLayout = False).FirstOrDefault
        Else
            result = (From ci In _fullIndex Where ci.VeldNaam = veldnaam).FirstOrDefault
        End If
        ' A field with no match returns an empty string rather than Nothing.
        If result Is Nothing Then
            Return String.Empty
        Else
            Return result.TabelNaam
        End If
    End Function

End Class
