' Maps rows of the VoorCorkode lookup table onto typed properties and offers two shared queries,
' one for the whole list and one for a single code. Unlike the header mappers, its setters have no
' OverwriteMode check, so writing an equal value never touches the row or notifies.
Imports Prinevia.QuickORM

<Serializable()> Public Class DboVoorCorkodeRow
    Inherits ExtDataRowMapper(Of DboVoorCorkodeRow)

#Region "Propertys"
    Public Shared Function EmptyType() As Type
        Return GetType(DboVoorCorkodeRow)
    End Function

    ''' <summary>
    ''' Always returns a list, never Nothing: when the table is Nothing or empty the list is empty,
    ''' otherwise it holds one mapper per row in voor_kode order.
    ''' </summary>
    Public Shared Function GetVoorraadCorrectieCodes(ByVal connectionString As String) As IList(Of DboVoorCorkodeRow)

        Dim resultCodes As New List(Of DboVoorCorkodeRow)

        Dim sql As New ExtSqlCommand("SELECT * FROM VoorCorkode ORDER BY voor_kode", False, connectionString)
        Dim dt As DataTable = sql.GetDataTable()

        If dt IsNot Nothing Then
            For Each dr As DataRow In dt.Rows
                resultCodes.Add(New DboVoorCorkodeRow(dr))
            Next
        End If

        Return resultCodes
    End Function

    Public Shared Function GetVoorraadCorrectieCode(ByVal connectionString As String, ByVal code As Integer) As DboVoorCorkodeRow

        Dim resultCode As DboVoorCorkodeRow = Nothing

        Dim sql As New ExtSqlCommand("SELECT * FROM VoorCorkode WHERE voor_kode = @value", False, connectionString)
        sql.AddSqlParameter("value", code)
        ' Only the first matching row is used; when no row matches the method returns Nothing.
        Dim dr As DataRow = sql.GetFirstDataRow()

        If dr IsNot Nothing Then
            resultCode = New DboVoorCorkodeRow(dr)
        End If

        Return resultCode
    End Function

    Public Property voor_kode() As Integer
        Get
            Return GetIntegerValue("voor_kode")
        End Get

        Set(ByVal Value As Integer)
            If GetIntegerValue("voor_kode") <> Value Then
                SetIntegerValue("voor_kode", Value)
                NotifyPropertyChanged("voor_kode")
            End If
        End Set
    End Property


    Public Property voor_omschrijving() As String
        Get
            Return GetStringValue("voor_omschrijving")
        End Get

        Set(ByVal Value As String)
            ' VB's <> treats Nothing and an empty string as equal, so writing "" over Nothing is
            ' not seen as a change here.
            If GetStringValue("voor_omschrijving") <> Value Then
                SetStringValue("voor_omschrijving", Value)
                NotifyPropertyChanged("voor_omschrijving")
            End If
        End Set
    End Property


    Public Property voor_grootboekrekening() As Integer
        Get
            Return GetIntegerValue("voor_grootboekrekening")
        End Get

        Set(ByVal Value As Integer)
            If GetIntegerValue("voor_grootboekrekening") <> Value Then
                SetIntegerValue("voor_grootboekrekening", Value)
                NotifyPropertyChanged("voor_grootboekrekening")
            End If
        End Set
    End Property

#End Region

#Region "Constructor"
    Public Sub New()
        MyBase.New()
        'NOP
    End Sub

    Public Sub New(ByVal dr As DataRow)
        MyBase.New(dr)
        'NOP
    End Sub
#End Region


End Class
