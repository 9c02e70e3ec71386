' Maps one row of the GipAanpasDetail table onto typed properties. It also offers shared helpers
' that each run one parameterized SQL command to read or delete every detail row matching a given
' gipAanpasNr and filiaalNr. The helpers take a connection string and work apart from any row
' instance, either returning a fresh ExtDataSet or changing the database directly. Each property
' setter writes the value and raises a change notification only when it differs from the stored
' one or OverwriteMode is set. The same pair of values selects the matching header in
' DboGipAanpasHeaderRow.
Imports Prinevia.Common.Data
Imports Prinevia.QuickORM

Namespace Data
''' <summary>
''' Row class for data-store: "GipAanpasDetail"
''' </summary>
<Serializable>
Public Class DboGipAanpasDetailRow
    Inherits ExtDataRowMapper(Of DboGipAanpasDetailRow)

    ''' <summary>
    ''' Returns the dataset without checking how many rows it holds. GetGipCorrectie in
    ''' DboGipAanpasHeaderRow instead returns Nothing when no row matches, so the two need different
    ''' handling by callers.
    ''' </summary>
    Public Shared Function GetGipCorrectieRegelsDS(ConnectionString As String, gipAanpasNr As Integer, filiaalNr As Integer) As ExtDataSet

        Dim sqlCommand As New ExtSqlCommand(
            "SELECT * FROM GipAanpasDetail WHERE gapd_GipAanpasnr = @gipaanpasnr AND gapd_Filiaalnr = @filiaalnr",
            False, ConnectionString)
        sqlCommand.AddSqlParameter("@gipaanpasnr", gipAanpasNr)
        sqlCommand.AddSqlParameter("@filiaalnr", filiaalNr)

        Return sqlCommand.GetExtDataSet()
    End Function

    ''' <summary>
    ''' Removes every detail row for the pair in one statement. The header row for the same pair is
    ''' removed separately by DboGipAanpasHeaderRow.DeleteGipCorrectie, which this method does not
    ''' call.
    ''' </summary>
    Public Shared Sub DeleteGipCorrectieRegels(ConnectionString As String, gipAanpasNr As Integer, filiaalNr As Integer)
        Dim cmd As New ExtSqlCommand(
            "DELETE FROM GipAanpasDetail WHERE (gapd_GipAanpasnr = @gipaanpasnr) AND (gapd_Filiaalnr = @filiaalnr)",
            False, ConnectionString)

        cmd.AddSqlParameter("@gipaanpasnr", gipAanpasNr)
        cmd.AddSqlParameter("@filiaalnr", filiaalNr)

        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Stored as Short, while the shared helpers take filiaalNr as Integer and pass it to SQL
    ''' unchanged.
    ''' </summary>
    Public Property gapd_Filiaalnr As Short
        Get
            Return GetShortValue("gapd_Filiaalnr")
        End Get
        Set(value As Short)
            If Not (GetShortValue("gapd_Filiaalnr") = value) Or OverwriteMode Then
                SetShortValue("gapd_Filiaalnr", value)
                NotifyPropertyChanged("gapd_Filiaalnr")
            End If
        End Set
    End Property

    Public Property gapd_GipAanpasnr As Integer
        Get
            Return GetIntegerValue("gapd_GipAanpasnr")
        End Get
        Set(value As Integer)
            If Not (GetIntegerValue("gapd_GipAanpasnr") = value) Or OverwriteMode Then
                SetIntegerValue("gapd_GipAanpasnr", value)
                NotifyPropertyChanged("gapd_GipAanpasnr")
            End If
        End Set
    End Property

    Public Property gapd_Regelnr As Short
        Get
            Return GetShortValue("gapd_Regelnr")
        End Get
        Set(value As Short)
            If Not (GetShortValue("gapd_Regelnr") = value) Or OverwriteMode Then
                SetShortValue("gapd_Regelnr", value)
                NotifyPropertyChanged("gapd_Regelnr")
            End If
        End Set
    End Property

    Public Property gapd_InternArtikelnr As Integer
        Get
            Return GetIntegerValue("gapd_InternArtikelnr")
        End Get
        Set(value As Integer)
            If Not (GetIntegerValue("gapd_InternArtikelnr") = value) Or OverwriteMode Then
                SetIntegerValue("gapd_InternArtikelnr", value)
                NotifyPropertyChanged("gapd_InternArtikelnr")
            End If
        End Set
    End Property

    Public Property gapd_Artikelnr As String
        Get
            Return GetStringValue("gapd_Artikelnr")
        End Get
        Set(value As String)
            ' Ordinal, case-sensitive comparison: changing "ab12" to "AB12" is written, and
            ' Nothing versus an empty string counts as a change.
            If Not String.Equals(GetStringValue("gapd_Artikelnr"), value) Or OverwriteMode Then
                SetStringValue("gapd_Artikelnr", value)
                NotifyPropertyChanged("gapd_Artikelnr")
            End If
        End Set
    End Property

    Public Property gapd_Omschrijving As String
        Get
            Return GetStringValue("gapd_Omschrijving")
        End Get
        Set(value As String)
            If Not String.Equals(GetStringValue("gapd_Omschrijving"), value) Or OverwriteMode Then
                SetStringValue("gapd_Omschrijving", value)
                NotifyPropertyChanged("gapd_Omschrijving")
            End If
        End Set
    End Property

    Public Property gapd_Inkoopprijs As Decimal
        Get
            Return GetDecimalValue("gapd_Inkoopprijs")
        End Get
        Set(value As Decimal)
            ' Decimal equality is by value, so setting 1.00 over a stored 1.0 counts as unchanged
            ' and writes nothing unless OverwriteMode is on.
            If GetDecimalValue("gapd_Inkoopprijs") <> value Or OverwriteMode Then
                SetDecimalValue("gapd_Inkoopprijs", value)
                NotifyPropertyChanged("gapd_Inkoopprijs")
            End If
        End Set
    End Property

    Public Property gapd_Gip As Decimal
        Get
            Return GetDecimalValue("gapd_Gip")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("gapd_Gip") <> value Or OverwriteMode Then
                SetDecimalValue("gapd_Gip", value)
                NotifyPropertyChanged("gapd_Gip")
            End If
        End Set
    End Property

    Public Property gapd_NieuweGip As Decimal
        Get
            Return GetDecimalValue("gapd_NieuweGip")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("gapd_NieuweGip") <> value Or OverwriteMode Then
                SetDecimalValue("gapd_NieuweGip", value)
                NotifyPropertyChanged("gapd_NieuweGip")
            End If
        End Set
    End Property

    Public Property TmsUpdate As DateTime
        Get
            Return GetDateTimeValue("TmsUpdate")
        End Get
        Set(value As DateTime)
            ' DateTime comparison uses ticks only, so two values that differ only in Kind count as
            ' equal and the new one is not written.
            If GetDateTimeValue("TmsUpdate") <> value Or OverwriteMode Then
                SetDateTimeValue("TmsUpdate", value)
                NotifyPropertyChanged("TmsUpdate")
            End If
        End Set
    End Property

    Public Property TmsCreate As DateTime
        Get
            Return GetDateTimeValue("TmsCreate")
        End Get
        Set(value As DateTime)
            If GetDateTimeValue("TmsCreate") <> value Or OverwriteMode Then
                SetDateTimeValue("TmsCreate", value)
                NotifyPropertyChanged("TmsCreate")
            End If
        End Set
    End Property

    Public Property Uid As Short
        Get
            Return GetShortValue("Uid")
        End Get
        Set(value As Short)
            If Not (GetShortValue("Uid") = value) Or OverwriteMode Then
                SetShortValue("Uid", value)
                NotifyPropertyChanged("Uid")
            End If
        End Set
    End Property

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Wraps an existing DataRow, such as one taken from the dataset returned by
    ''' GetGipCorrectieRegelsDS.
    ''' </summary>
    Public Sub New(dr As DataRow)
        MyBase.New(dr)
    End Sub

End Class
End Namespace
