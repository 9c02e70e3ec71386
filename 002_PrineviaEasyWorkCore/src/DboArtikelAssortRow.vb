' Wraps rows of the ArtikelAssort table as typed objects with one property per column. The two
' shared query methods run SQL through the passed IDbContext and wrap each returned DataRow with
' the DataRow constructor. The properties then read and write that row's columns by name through
' the inherited typed accessors. Setters compare first, so a change notification is raised only
' when the stored value actually changes.
Imports Prinevia.QuickORM

''' <summary>
''' The Data Access Object (DAO) class for storing adn retrieving information about items related to the Dbo.ArtikelAssort table.
''' This is a typed entity object.
''' </summary>
<Serializable()>
Public Class DboArtikelAssortRow
    Inherits ExtDataRowMapper(Of DboArtikelAssortRow)

#Region "Factory"
    Public Shared Function EmptyType() As Type
        Return GetType(DboArtikelAssortRow)
    End Function
#End Region

#Region "Static methods for retrieving collections of our type from the database."
    ''' <summary>
    ''' Returns every ArtikelAssort row ordered by group number. When the context yields no table
    ''' the result is an empty list rather than Nothing, so callers can loop over it without a null
    ''' check.
    ''' </summary>
    Public Shared Function GetAssortimentsgroepen(db As IDbContext) As IList(Of DboArtikelAssortRow)
        Dim _result As IList(Of DboArtikelAssortRow) = New List(Of DboArtikelAssortRow)
        Dim dt As DataTable = db.GetDataTable("SELECT * FROM ArtikelAssort ORDER BY arta_Assortimentsgroep")
        If dt IsNot Nothing Then
            For Each dr As DataRow In dt.Rows
                _result.Add(New DboArtikelAssortRow(dr))
            Next
        End If
        Return _result
    End Function

    Public Shared Function GetAssortimentsgroep(db As IDbContext, assortimentsgroepnr As Integer) As DboArtikelAssortRow
        Dim _result As DboArtikelAssortRow = Nothing
        Dim dr As DataRow = db.GetFirstDataRow("SELECT * FROM ArtikelAssort WHERE arta_Assortimentsgroep = @p0", assortimentsgroepnr)
        If dr IsNot Nothing Then
            _result = New DboArtikelAssortRow(dr)
        End If
        Return _result
    End Function

#End Region
#Region "Table column Properties"
    Public Property arta_Assortimentsgroep As Integer
        Get
            Return GetIntegerValue("arta_Assortimentsgroep")
        End Get
        Set(Value As Integer)
            If GetIntegerValue("arta_Assortimentsgroep") <> Value Then
                SetIntegerValue("arta_Assortimentsgroep", Value)
                NotifyPropertyChanged("arta_Assortimentsgroep")
            End If
        End Set
    End Property

    Public Property arta_Omschrijving As String
        Get
            Return GetStringValue("arta_Omschrijving")
        End Get
        Set(Value As String)
            ' VB's string <> operator treats Nothing and "" as equal, so switching the description
            ' between them neither writes to the row nor raises a notification.
            If GetStringValue("arta_Omschrijving") <> Value Then
                SetStringValue("arta_Omschrijving", Value)
                NotifyPropertyChanged("arta_Omschrijving")
            End If
        End Set
    End Property

    Public Property arta_ToonOpMailInfo As Boolean
        Get
            Return GetBooleanValue("arta_ToonOpMailInfo")
        End Get
        Set(Value As Boolean)
            If GetBooleanValue("arta_ToonOpMailInfo") <> Value Then
                SetBooleanValue("arta_ToonOpMailInfo", Value)
                NotifyPropertyChanged("arta_ToonOpMailInfo")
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
    ''' Used by both query methods to wrap each fetched DataRow.
    ''' </summary>
    Public Sub New(dr As DataRow)
        MyBase.new(dr)
    End Sub
#End Region


End Class
