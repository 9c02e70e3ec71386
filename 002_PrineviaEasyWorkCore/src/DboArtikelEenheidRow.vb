' Maps the ArtikelEenheid table, keyed here by a string unit code, onto a typed row object.
' GetArtikelEenheden and GetArtikelEenheid query through an IDbContext and wrap each DataRow. The
' properties then read and write the wrapped row's columns by name. Every setter reads the current
' value first and writes and raises NotifyPropertyChanged only when the value differs, so
' assigning an equal value has no effect.
Imports Prinevia.QuickORM

''' <summary>
''' The Data Access Object (DAO) class for storing adn retrieving information about items related to the Dbo.ArtikelEenheid table.
''' This is a typed entity object.
''' </summary>
<Serializable()>
Public Class DboArtikelEenheidRow
    Inherits ExtDataRowMapper(Of DboArtikelEenheidRow)

#Region "Factory"
    Public Shared Function EmptyType() As Type
        Return GetType(DboArtikelEenheidRow)
    End Function
#End Region

#Region "Static methods for retrieving collections of our type from the database."
    ''' <summary>
    ''' Returns all units sorted by eh_Eenheid. If the context returns no table, the result is an
    ''' empty list, never Nothing.
    ''' </summary>
    Public Shared Function GetArtikelEenheden(db As IDbContext) As IList(Of DboArtikelEenheidRow)
        Dim _result As IList(Of DboArtikelEenheidRow) = New List(Of DboArtikelEenheidRow)
        Dim dt As DataTable = db.GetDataTable("SELECT * FROM ArtikelEenheid ORDER BY eh_Eenheid")
        If dt IsNot Nothing Then
            For Each dr As DataRow In dt.Rows
                _result.Add(New DboArtikelEenheidRow(dr))
            Next
        End If
        Return _result
    End Function

    Public Shared Function GetArtikelEenheid(db As IDbContext, eenheid As String) As DboArtikelEenheidRow
        Dim _result As DboArtikelEenheidRow = Nothing
        Dim dr As DataRow = db.GetFirstDataRow("SELECT * FROM ArtikelEenheid WHERE eh_Eenheid = @p0", eenheid)
        If dr IsNot Nothing Then
            _result = New DboArtikelEenheidRow(dr)
        End If
        Return _result
    End Function

#End Region
#Region "Table column Properties"
    Public Property eh_Eenheid As String
        Get
            Return GetStringValue("eh_Eenheid")
        End Get
        Set(Value As String)
            ' As in every string setter of this class, VB's <> treats Nothing and "" as equal, so
            ' changing a code between those two is not written to the row.
            If GetStringValue("eh_Eenheid") <> Value Then
                SetStringValue("eh_Eenheid", Value)
                NotifyPropertyChanged("eh_Eenheid")
            End If
        End Set
    End Property

    Public Property eh_Omschrijving As String
        Get
            Return GetStringValue("eh_Omschrijving")
        End Get
        Set(Value As String)
            If GetStringValue("eh_Omschrijving") <> Value Then
                SetStringValue("eh_Omschrijving", Value)
                NotifyPropertyChanged("eh_Omschrijving")
            End If
        End Set
    End Property

    Public Property TmsUpdate As Date
        Get
            Return GetDateTimeValue("TmsUpdate")
        End Get
        Set(Value As Date)
            ' Date inequality compares the full date and time, so a value that differs only by
            ' milliseconds still counts as a change and is written.
            If GetDateTimeValue("TmsUpdate") <> Value Then
                SetDateTimeValue("TmsUpdate", Value)
                NotifyPropertyChanged("TmsUpdate")
            End If
        End Set
    End Property

    Public Property TmsCreate As Date
        Get
            Return GetDateTimeValue("TmsCreate")
        End Get
        Set(Value As Date)
            If GetDateTimeValue("TmsCreate") <> Value Then
                SetDateTimeValue("TmsCreate", Value)
                NotifyPropertyChanged("TmsCreate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Uid is a Short, so only values from -32768 to 32767 fit; a caller converting 40000 fails
    ''' before this setter runs.
    ''' </summary>
    Public Property Uid As Short
        Get
            Return GetShortValue("Uid")
        End Get
        Set(Value As Short)
            If GetShortValue("Uid") <> Value Then
                SetShortValue("Uid", Value)
                NotifyPropertyChanged("Uid")
            End If
        End Set
    End Property

#End Region

#Region "General properties and methods."

    ''' <summary>
    ''' Default constructor. Normaly not used because all DBO_DAO_Rows are retrieved within a collection with a specific Primary Key.
    ''' </summary>
    Public Sub New()
        MyBase.new()
    End Sub

    ''' <summary>
    ''' Used by both query methods to wrap each fetched DataRow; both query methods call this
    ''' constructor for every result.
    ''' </summary>
    Public Sub New(dr As DataRow)
        MyBase.new(dr)
    End Sub

#End Region

End Class
