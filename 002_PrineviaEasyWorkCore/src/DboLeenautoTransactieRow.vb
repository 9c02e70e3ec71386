' Maps rows of the LeenautoTransactie table onto typed properties and adds shared helpers that
' fetch, create and delete them through an IDbSession. Plain value and string setters write the
' column and notify only when the value differs or OverwriteMode is on. The nullable start, end
' and appointment properties handle Nothing with their own comparisons. A transaction can be
' fetched by id as an UpdatableDataSet or as one mapper, and an empty data set gives the schema
' for new rows. Deleting a transaction first removes the documents tied to it through its document
' link guid, then the transaction row itself.
Imports Prinevia.QuickORM
Imports Prinevia.Common.Data

<Serializable()>
Public Class DboLeenautoTransactieRow
    Inherits ExtDataRowMapper(Of DboLeenautoTransactieRow)

    ''' <summary>
    ''' lat_Id is the key that both id lookups and DeleteById filter on.
    ''' </summary>
    Public Property lat_Id As Integer
        Get
            Return GetIntegerValue("lat_Id")
        End Get
        Set(ByVal Value As Integer)
            ' An unchanged value with OverwriteMode off skips both the write and the notification.
            If GetIntegerValue("lat_Id") <> Value Or OverwriteMode Then
                SetIntegerValue("lat_Id", Value)
                NotifyPropertyChanged("lat_Id")
            End If
        End Set
    End Property

    Public Property lat_Naam As String
        Get
            Return GetStringValue("lat_Naam")
        End Get
        Set(ByVal Value As String)
            ' String.Equals treats Nothing and an empty string as different, so switching between
            ' them writes and notifies.
            If Not String.Equals(GetStringValue("lat_Naam"), Value) Or OverwriteMode Then
                SetStringValue("lat_Naam", Value)
                NotifyPropertyChanged("lat_Naam")
            End If
        End Set
    End Property

    Public Property lat_Kenteken As String
        Get
            Return GetStringValue("lat_Kenteken")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("lat_Kenteken"), Value) Or OverwriteMode Then
                SetStringValue("lat_Kenteken", Value)
                NotifyPropertyChanged("lat_Kenteken")
            End If
        End Set
    End Property

    Public Property lat_Automerk As String
        Get
            Return GetStringValue("lat_Automerk")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("lat_Automerk"), Value) Or OverwriteMode Then
                SetStringValue("lat_Automerk", Value)
                NotifyPropertyChanged("lat_Automerk")
            End If
        End Set
    End Property

    Public Property lat_Autotype As String
        Get
            Return GetStringValue("lat_Autotype")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("lat_Autotype"), Value) Or OverwriteMode Then
                SetStringValue("lat_Autotype", Value)
                NotifyPropertyChanged("lat_Autotype")
            End If
        End Set
    End Property

    Public Property lat_Klantnr As Integer
        Get
            Return GetIntegerValue("lat_Klantnr")
        End Get
        Set(ByVal Value As Integer)
            If GetIntegerValue("lat_Klantnr") <> Value Or OverwriteMode Then
                SetIntegerValue("lat_Klantnr", Value)
                NotifyPropertyChanged("lat_Klantnr")
            End If
        End Set
    End Property

    Public Property lat_Klantnaam As String
        Get
            Return GetStringValue("lat_Klantnaam")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("lat_Klantnaam"), Value) Or OverwriteMode Then
                SetStringValue("lat_Klantnaam", Value)
                NotifyPropertyChanged("lat_Klantnaam")
            End If
        End Set
    End Property

    Public Property lat_Telefoonnr As String
        Get
            Return GetStringValue("lat_Telefoonnr")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("lat_Telefoonnr"), Value) Or OverwriteMode Then
                SetStringValue("lat_Telefoonnr", Value)
                NotifyPropertyChanged("lat_Telefoonnr")
            End If
        End Set
    End Property

    Public Property lat_InternArtikelnr As Integer
        Get
            Return GetIntegerValue("lat_InternArtikelnr")
        End Get
        Set(ByVal Value As Integer)
            If GetIntegerValue("lat_InternArtikelnr") <> Value Or OverwriteMode Then
                SetIntegerValue("lat_InternArtikelnr", Value)
                NotifyPropertyChanged("lat_InternArtikelnr")
            End If
        End Set
    End Property

    Public Property lat_Brutoprijs As Decimal
        Get
            Return GetDecimalValue("lat_Brutoprijs")
        End Get
        Set(ByVal Value As Decimal)
            If GetDecimalValue("lat_Brutoprijs") <> Value Or OverwriteMode Then
                SetDecimalValue("lat_Brutoprijs", Value)
                NotifyPropertyChanged("lat_Brutoprijs")
            End If
        End Set
    End Property

    Public Property lat_Ordernr As Integer
        Get
            Return GetIntegerValue("lat_Ordernr")
        End Get
        Set(ByVal Value As Integer)
            If GetIntegerValue("lat_Ordernr") <> Value Or OverwriteMode Then
                SetIntegerValue("lat_Ordernr", Value)
                NotifyPropertyChanged("lat_Ordernr")
            End If
        End Set
    End Property

    Public Property lat_Starttijd As Nullable(Of DateTime)
        Get
            Return GetNDateTimeValue("lat_Starttijd")
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            ' When exactly one side has a value, the value is written. When both have one, they
            ' are compared. When both are Nothing, the comparison yields Nothing, which the If
            ' treats as False, so nothing is written unless OverwriteMode is on. Example: Nothing
            ' to 10:00 writes, 10:00 to 10:00 does not.
            If (Value.HasValue <> GetNDateTimeValue("lat_Starttijd").HasValue OrElse GetNDateTimeValue("lat_Starttijd") <> Value) OrElse OverwriteMode Then
                SetNDateTimeValue("lat_Starttijd", Value)
                NotifyPropertyChanged("lat_Starttijd")
            End If
        End Set
    End Property

    Public Property lat_Eindtijd As Nullable(Of DateTime)
        Get
            Return GetNDateTimeValue("lat_Eindtijd")
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            ' Same comparison as lat_Starttijd: a change between Nothing and a value, or between
            ' two different values, writes and notifies.
            If (Value.HasValue <> GetNDateTimeValue("lat_Eindtijd").HasValue OrElse GetNDateTimeValue("lat_Eindtijd") <> Value) OrElse OverwriteMode Then
                SetNDateTimeValue("lat_Eindtijd", Value)
                NotifyPropertyChanged("lat_Eindtijd")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Begin and end readings are separate columns; nothing here checks that the end reading is at
    ''' least the begin reading.
    ''' </summary>
    Public Property lat_TellerstandBegin As Integer
        Get
            Return GetIntegerValue("lat_TellerstandBegin")
        End Get
        Set(ByVal Value As Integer)
            If GetIntegerValue("lat_TellerstandBegin") <> Value Or OverwriteMode Then
                SetIntegerValue("lat_TellerstandBegin", Value)
                NotifyPropertyChanged("lat_TellerstandBegin")
            End If
        End Set
    End Property

    Public Property lat_TellerstandEind As Integer
        Get
            Return GetIntegerValue("lat_TellerstandEind")
        End Get
        Set(ByVal Value As Integer)
            If GetIntegerValue("lat_TellerstandEind") <> Value Or OverwriteMode Then
                SetIntegerValue("lat_TellerstandEind", Value)
                NotifyPropertyChanged("lat_TellerstandEind")
            End If
        End Set
    End Property

    Public Property lat_BrandstofniveauBegin As Integer
        Get
            Return GetIntegerValue("lat_BrandstofniveauBegin")
        End Get
        Set(ByVal Value As Integer)
            If GetIntegerValue("lat_BrandstofniveauBegin") <> Value Or OverwriteMode Then
                SetIntegerValue("lat_BrandstofniveauBegin", Value)
                NotifyPropertyChanged("lat_BrandstofniveauBegin")
            End If
        End Set
    End Property

    Public Property lat_BrandstofniveauEind As Integer
        Get
            Return GetIntegerValue("lat_BrandstofniveauEind")
        End Get
        Set(ByVal Value As Integer)
            If GetIntegerValue("lat_BrandstofniveauEind") <> Value Or OverwriteMode Then
                SetIntegerValue("lat_BrandstofniveauEind", Value)
                NotifyPropertyChanged("lat_BrandstofniveauEind")
            End If
        End Set
    End Property

    Public Property lat_Identiteitsbewijssoort As Integer
        Get
            Return GetIntegerValue("lat_Identiteitsbewijssoort")
        End Get
        Set(ByVal Value As Integer)
            If GetIntegerValue("lat_Identiteitsbewijssoort") <> Value Or OverwriteMode Then
                SetIntegerValue("lat_Identiteitsbewijssoort", Value)
                NotifyPropertyChanged("lat_Identiteitsbewijssoort")
            End If
        End Set
    End Property

    Public Property lat_Identiteitsbewijsnr As String
        Get
            Return GetStringValue("lat_Identiteitsbewijsnr")
        End Get
        Set(ByVal Value As String)
            If GetStringValue("lat_Identiteitsbewijsnr") <> Value Or OverwriteMode Then
                SetStringValue("lat_Identiteitsbewijsnr", Value)
                NotifyPropertyChanged("lat_Identiteitsbewijsnr")
            End If
        End Set
    End Property

    Public Property lat_Opmerkingen As String
        Get
            Return GetStringValue("lat_Opmerkingen")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("lat_Opmerkingen"), Value) Or OverwriteMode Then
                SetStringValue("lat_Opmerkingen", Value)
                NotifyPropertyChanged("lat_Opmerkingen")
            End If
        End Set
    End Property

    ''' <summary>
    ''' DeleteById uses this guid to find and delete the rows in Documenten whose doc_LinkID
    ''' matches.
    ''' </summary>
    Public Property lat_DocumentLinkId As Guid
        Get
            Return GetGUIDValue("lat_DocumentLinkId")
        End Get
        Set(ByVal Value As Guid)
            If GetGUIDValue("lat_DocumentLinkId") <> Value Or OverwriteMode Then
                SetGUIDValue("lat_DocumentLinkId", Value)
                NotifyPropertyChanged("lat_DocumentLinkId")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored as a plain integer; this class checks no allowed values.
    ''' </summary>
    Public Property lat_Status As Integer
        Get
            Return GetIntegerValue("lat_Status")
        End Get
        Set(ByVal Value As Integer)
            If GetIntegerValue("lat_Status") <> Value Or OverwriteMode Then
                SetIntegerValue("lat_Status", Value)
                NotifyPropertyChanged("lat_Status")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Integer here, while IncassoDetail maps its branch column as Short.
    ''' </summary>
    Public Property lat_Filiaalnr As Integer
        Get
            Return GetIntegerValue("lat_Filiaalnr")
        End Get
        Set(ByVal Value As Integer)
            If GetIntegerValue("lat_Filiaalnr") <> Value Or OverwriteMode Then
                SetIntegerValue("lat_Filiaalnr", Value)
                NotifyPropertyChanged("lat_Filiaalnr")
            End If
        End Set
    End Property

    Public Property lat_AfspraakId As Nullable(Of Guid)
        Get
            Return GetNGUIDValue("lat_AfspraakId")
        End Get
        Set(ByVal Value As Nullable(Of Guid))
            ' Unlike the start and end times, this condition is true whenever the stored or the
            ' new value is Nothing, so setting Nothing over Nothing still writes and notifies.
            ' With two values present, it writes only when they differ.
            If Not (GetNGUIDValue("lat_AfspraakId").HasValue AndAlso Value.HasValue) OrElse GetNGUIDValue("lat_AfspraakId") <> Value OrElse OverwriteMode Then
                SetNGUIDValue("lat_AfspraakId", Value)
                NotifyPropertyChanged("lat_AfspraakId")
            End If
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' GetRowById uses this overload to wrap the fetched row.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        MyBase.New(dr)
    End Sub

    ''' <summary>
    ''' Returns the mapper type without needing an instance.
    ''' </summary>
    Public Shared Function EmptyType() As Type
        Return GetType(DboLeenautoTransactieRow)
    End Function

    ''' <summary>
    ''' Returns the data set rather than a mapper, so the caller works with its rows directly.
    ''' </summary>
    Public Shared Function GetById(dbSession As IDbSession, id As Integer) As UpdatableDataSet
        Return dbSession.GetUpdatableDataSet("SELECT * FROM LeenautoTransactie WHERE lat_Id = @p0", id)
    End Function

    Public Shared Function GetRowById(dbSession As IDbSession, id As Integer) As DboLeenautoTransactieRow
        ' When no row has this id, r is Nothing and the method returns Nothing instead of a
        ' mapper, so callers have to check the result before use.
        Dim r = dbSession.GetFirstDataRow("SELECT * FROM LeenautoTransactie WHERE lat_Id = @p0", id)
        If r Is Nothing Then Return Nothing
        Return New DboLeenautoTransactieRow(r)
    End Function

    Public Shared Function GetEmptyDataSet(dbSession As IDbSession) As UpdatableDataSet
        ' TOP 0 returns only the LeenautoTransactie columns, giving an empty data set with the
        ' table's schema for adding a new transaction.
        Return dbSession.GetUpdatableDataSet("SELECT TOP 0 * FROM LeenautoTransactie")
    End Function

    ''' <summary>
    ''' Works from the values already held by the passed row rather than reloading them, so that row
    ''' must carry the transaction's current id and document link.
    ''' </summary>
    Public Shared Function DeleteById(dbSession As IDbSession, leenautoTransactieRow As DboLeenautoTransactieRow) As Integer
        ' With Guid.Empty as link id, the document delete is skipped and only the transaction row
        ' is deleted.
        If leenautoTransactieRow.lat_DocumentLinkId <> Guid.Empty Then
            Const DOCUMENT_SQL = "DELETE FROM [Documenten] WHERE [doc_LinkID] = @p0"
            ' The count of deleted documents is discarded; the document delete and the transaction
            ' delete are separate statements issued one after the other on the same session.
            dbSession.ExecuteNonQuery(DOCUMENT_SQL, leenautoTransactieRow.lat_DocumentLinkId)
        End If

        ' Returns only the rows affected by the transaction delete, 0 when no row has this id.
        Return dbSession.ExecuteNonQuery("DELETE FROM LeenautoTransactie WHERE lat_Id = @p0", leenautoTransactieRow.lat_Id)
    End Function
End Class
